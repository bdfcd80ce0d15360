Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient.FileSystem.FileWriter
Imports System.Xml
Imports System.Xml.Serialization
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56

''' <summary>
''' Loads statements and PKZ requests from one XML file into the database and logs each step.
''' </summary>
Public Class NahravacXML

    ''' <summary>
    ''' Raised when a PKZ request has no ICO. The handler must fill Ico or set Storno on the event
    ''' arguments.
    ''' </summary>
    Public Event ZadankaPkzImport As EventHandler(Of ZadankaPkzImportEventArgs)

    Private _Rok As Short
    Private _Obdobi As Short
    Private _JmenoLogu As String
    Public ReadOnly Property Rok As Short
        Get
            Return _Rok
        End Get
    End Property
    Public ReadOnly Property Obdobi As Short
        Get
            Return _Obdobi
        End Get
    End Property
    Public ReadOnly Property JmenoLogu As String
        Get
            Return _JmenoLogu
        End Get
    End Property



    ''' <summary>
    ''' Rok and Obdobi are applied to every statement stored through NahratVykazDoDb. JmenoLogu is
    ''' the log file every step appends to.
    ''' </summary>
    Public Sub New(JmenoLogu As String, Rok As Short, Obdobi As Short)
        Me._JmenoLogu = JmenoLogu
        Me._Rok = Rok
        Me._Obdobi = Obdobi
    End Sub

    ''' <summary>
    ''' Převezme data z dodaného souboru. Předpokládá se, že obsahuje jeden výkaz, který kompletně deserializuje.
    ''' </summary>
    ''' <param name="jmenoSouboru"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NactiDanyXmlSoubor(JmenoSouboru As String) As Boolean
        '' Načte z dodaného souboru data - převezme je do nějakého atributu
        '' Atribut je poté použit pro vyvolání procedury, která provede příslušné kroky pro převzetí dat do výkazného pole. 

        '' je třeba načíst obsah xml souboru a zjistit, jaký výkaz je v něm obsažen,
        '' jde jen o detekci, nikoli deserializaci, 
        '' protože z samotného názvu výkazu deserializaci provést nezvládnu bez další znalosti

        Dim nEvent As XmlNode
        Dim ret As Boolean = False
        Dim xDoc As New XmlDocument

        Dim JmenoVykazu As String = ""
        Dim objVykaz As Object = Nothing
        Dim objEnvelope As Object = Nothing
        Dim IcoVykazu As String = ""
        Dim xmlEnvelope As String = ""

        ' A missing file is logged and returns False without writing an event record or the
        ' separator line.
        If File.Exists(JmenoSouboru) = False Then
            PripojDoSouboru(JmenoLogu, "Pozor! Soubor " & JmenoSouboru & " nebyl nalezen.", True)
            Return False
        End If

        Try
            xDoc.Load(JmenoSouboru)
            ' Comments are removed so that FirstChild below lands on an element rather than on a
            ' comment node.
            TvurceXML.OdstranitXmlKomentare(xDoc)

            Dim mgr As XmlNamespaceManager = New XmlNamespaceManager(xDoc.NameTable)
            mgr.AddNamespace("cus", "urn:cz:mfcr:iissp:schemas:Cus:v1")

            Dim xRoot As XmlElement = xDoc.DocumentElement
            Dim xml As String = ""
            ' The "//" query searches the whole document. A MessageBody anywhere means the
            ' statement is its first child, not the root.
            nEvent = xDoc.SelectSingleNode("//cus:MessageBody", mgr)
            Dim Gordici As XmlNodeList = xRoot.GetElementsByTagName("Gordic")
            If nEvent Is Nothing Then
                '' Obsahem xml zprávy má být výkaz. Hledat tedy zpráva nemá. 
                '' prvně tedy desearializuji výkaz
                xml = xRoot.OuterXml
                JmenoVykazu = DejJmenoVykazu(xRoot.LocalName)
            Else
                xml = Trim(nEvent.InnerXml)
                JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
            End If

            ' Without Gordic elements the file holds one statement. With them, each Gordic
            ' element's first child is processed as a separate part, and ret ends up holding the
            ' result of the last part processed.
            If Gordici.Count = 0 Then
                '' dále, pokud jde o PKZ žádanku, pak se klid, tam je třeba rozluštit některé identifikátory a atributy pro naplnění
                If String.Compare(JmenoVykazu, "ZadankaPKZ", True) = 0 Then
                    RozeberObsahObalkyVykazu(xRoot, JmenoSouboru, objEnvelope, objVykaz, IcoVykazu)
                    If objEnvelope IsNot Nothing Then
                        xmlEnvelope = TvurceXML.SerializujObjekt(objEnvelope, TvurceXML.ETypKSerializaci.Envelope, "")
                    End If
                    If objVykaz Is Nothing Then
                        objVykaz = Deserializuj(xml, JmenoVykazu, JmenoLogu)
                    End If
                    If objVykaz IsNot Nothing Then ''(<- pozor, může být Nothing, a od toho jsou odvozeny další úkoly...
                        ' The ICO comes from the envelope recipient first, then from the user via
                        ' the ZadankaPkzImport event.
                        If IcoVykazu = "" Then
                            '' nepodařilo se načíst z obálky (není ji možné pro potřeby importů vyžadovat, ale v naplánovaném stahování z Inboxu už je vyžadována), 
                            '' tak se pokusíme načíst z dodaného (import) nebo vybraného (stahování) prostředku
                            IcoVykazu = IcoProZadankuPkzOdUzivatele(JmenoSouboru, objVykaz)
                        End If
                        ' A PKZ request is stored only with a known ICO. An empty result,
                        ' including a cancel by the user, leaves ret False, so the file is not
                        ' renamed.
                        If IcoVykazu <> "" Then
                            ret = NahravacVykazu.PKZ_Zadanka_Naplnit(objVykaz, IcoVykazu, xmlEnvelope, JmenoLogu)
                        End If
                    End If
                Else
                    objVykaz = Deserializuj(xml, JmenoVykazu, JmenoLogu)
                    If objVykaz Is Nothing = False Then  ''(<- pozor, může být Nothing, a od toho jsou odvozeny další úkoly...
                        ' A header with FinancniCastkaRad equal to Jednotky means crowns. Anything
                        ' else, or no header, means thousands.
                        Dim rad As UcetniVykaz.EHodnotaUkazatele = DejRadCastekVykazu(objVykaz)
                        ret = NahravacVykazu.NahratVykazDoDb(objVykaz, rad, Rok, Obdobi, JmenoLogu)
                    End If
                End If

                If objVykaz Is Nothing Then
                    PripojDoSouboru(JmenoLogu, "Pozor! Nezdařila se deserializace souboru " & JmenoSouboru & ", výkazu " & JmenoVykazu, True)
                End If

            Else
                If Gordici Is Nothing = False Then
                    For c As Int16 = 0 To Gordici.Count - 1
                        nEvent = Gordici.Item(c)
                        JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
                        ' Reset per part so an ICO or envelope from the previous part is not
                        ' reused.
                        IcoVykazu = ""
                        xmlEnvelope = ""
                        If JmenoVykazu = "Envelope" Then
                            RozeberObsahObalkyVykazu(nEvent.FirstChild, JmenoSouboru, objEnvelope, objVykaz, IcoVykazu)
                            If objVykaz IsNot Nothing Then
                                xmlEnvelope = TvurceXML.SerializujObjekt(nEvent.FirstChild, TvurceXML.ETypKSerializaci.Envelope, "")
                                nEvent = nEvent.FirstChild.SelectSingleNode(".//cus:MessageBody", mgr)
                                JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
                            End If
                        Else
                            objVykaz = Deserializuj(Trim(nEvent.InnerXml), JmenoVykazu, JmenoLogu)
                        End If

                        If JmenoVykazu = "ZadankaPKZ" Then
                            If objVykaz IsNot Nothing Then  ''(<- pozor, může být Nothing, a od toho jsou odvozeny další úkoly...
                                ' Inside a Gordic part, an IC element next to the statement is
                                ' used before asking the user.
                                If IcoVykazu = "" AndAlso nEvent.ParentNode.Item("IC") IsNot Nothing Then
                                    IcoVykazu = nEvent.ParentNode.Item("IC").InnerText
                                End If
                                If IcoVykazu = "" Then
                                    '' nepodařilo se načíst z obálky (není ji možné pro potřeby importů vyžadovat, ale v naplánovaném stahování z Inboxu už je vyžadována), 
                                    '' tak se pokusíme načíst z dodaného (import) nebo vybraného (stahování) prostředku
                                    IcoVykazu = IcoProZadankuPkzOdUzivatele(JmenoSouboru, objVykaz)
                                End If

                                If IcoVykazu <> "" Then
                                    ret = NahravacVykazu.PKZ_Zadanka_Naplnit(objVykaz, IcoVykazu, xmlEnvelope, JmenoLogu)
                                Else
                                    ret = False
                                End If
                            End If
                        Else
                            If objVykaz IsNot Nothing Then
                                ' Gordic parts are always stored in crowns. Single statements take
                                ' their unit from the header instead.
                                ret = NahravacVykazu.NahratVykazDoDb(objVykaz, UcetniVykaz.EHodnotaUkazatele.vKorunach, Rok, Obdobi, JmenoLogu)
                            End If
                        End If

                        If objVykaz Is Nothing Then
                            PripojDoSouboru(JmenoLogu, "Pozor! Část výkazu " & JmenoVykazu & " ze souboru " & JmenoSouboru & " se nezdařilo připravit k převzetí.", True)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            PripojDoSouboru(JmenoLogu, "Detekovány problémy při zpracování XML souboru " & JmenoSouboru & " :  " & ex.Message, True)
        End Try

        Dim fi As New FileInfo(JmenoSouboru)

        If ret = True Then
            Dim sNew As String
            ' Every ".xml" in the name, in any case, becomes the timestamp suffix. For example,
            ' "vykaz.xml" becomes "vykaz_<yyyyMMdd>_<HHmmss>.XMZ". Only processed files are
            ' renamed, and failed ones keep their name.
            sNew = Replace(fi.Name, ".xml", "_" & Format(Now, "yyyyMMdd_HHmmss") & ".XMZ", , , CompareMethod.Text)
            PripojDoSouboru(JmenoLogu, "~ OK ~ Soubor " & JmenoSouboru & " zpracován, přejmenován na " & sNew, True)
            ' This runs outside the Try, so a rename failure propagates to the caller after the
            ' success line has already been logged.
            My.Computer.FileSystem.RenameFile(JmenoSouboru, sNew)
            UdalostList.ZapisUdalost("Načten soubor " & JmenoSouboru & "; log uložen v souboru " & JmenoLogu, Udalost.ETypUdalosti.NacteniXML, 0)
        Else
            PripojDoSouboru(JmenoLogu, "POZOR! Soubor " & fi.Name & " nebyl zpracován.", True)
            UdalostList.ZapisUdalost("Soubor " & JmenoSouboru & " NEBYL načten; log uložen v souboru " & JmenoLogu, Udalost.ETypUdalosti.NacteniXML, 0)
        End If

        'vypsat ohraničení bloku
        PripojDoSouboru(JmenoLogu, New String("-"c, 70), True)

        Return ret

    End Function

    ''' <summary>
    ''' Detekuje v dodaném xml jména všech výkazů v něm obsažených. Pokud se podaří nahrát celé xml, pak následně obsahuje jen méně položek,
    ''' pokud dochází k chybám, i pokud v něm byl obsažen jen neznámý výkaz, zůstanou v něm i nezpracované. 
    ''' </summary>
    ''' <param name="JmenoSouboru"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DejJmenoVykazuZeSouboru(JmenoSouboru As String) As List(Of String)
        '' načte z dodaného souboru data - převezme je do nějakého atributu
        '' atribut je poté použit pro vyvolání procedury, která provede příslušné kroky pro převzetí dat do výkazného pole. 

        '' je třeba načíst obsah xml souboru a zjistit, jaký výkaz je v něm obsažen,
        '' jde jen o detekci, nikoli deserializaci, 
        '' protože z samotného názvu výkazu deserializaci provést nezvládu bez další znalosti

        Dim nEvent As XmlNode
        Dim xDoc As XmlDocument

        Dim JmenoVykazu As String = ""
        Dim lstVykazy As New List(Of String)

        If File.Exists(JmenoSouboru) = False Then
            Return lstVykazy
        End If


        Try

            xDoc = New XmlDocument
            xDoc.Load(JmenoSouboru)
            TvurceXML.OdstranitXmlKomentare(xDoc)

            Dim mgr As XmlNamespaceManager = New XmlNamespaceManager(xDoc.NameTable)
            mgr.AddNamespace("cus", "urn:cz:mfcr:iissp:schemas:Cus:v1")


            Dim xRoot As XmlElement = xDoc.DocumentElement
            nEvent = xDoc.SelectSingleNode("//cus:MessageBody", mgr)
            Dim Gordici As XmlNodeList = xRoot.GetElementsByTagName("Gordic")
            ' Detection follows the same rules as NactiDanyXmlSoubor, but nothing is stored.
            If nEvent Is Nothing Then
                '' obsahem xml zprávy má být výkaz. Hledat tedy zpráva nemá. 
                '' prvně tedy deserearializuji výkaz
                JmenoVykazu = DejJmenoVykazu(xRoot.LocalName)
            Else
                JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
            End If

            If Gordici.Count = 0 Then
                ' Without Gordic elements exactly one name is returned, even for a statement type
                ' that is not supported.
                lstVykazy.Add(JmenoVykazu)
                Return lstVykazy
            Else
                If Gordici Is Nothing Then
                    Return lstVykazy
                End If

                Dim objVykaz As Object = Nothing
                Dim objEnvelope As Object = Nothing
                Dim IcoVykazu As String = ""

                For c As Int16 = 0 To Gordici.Count - 1
                    nEvent = Gordici.Item(c)
                    JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
                    If JmenoVykazu = "Envelope" Then
                        ' An envelope part is listed only if it unpacks, and then under the name
                        ' of the statement inside it.
                        RozeberObsahObalkyVykazu(nEvent.FirstChild, JmenoSouboru, objEnvelope, objVykaz, IcoVykazu)
                        If objVykaz IsNot Nothing Then
                            nEvent = nEvent.FirstChild.SelectSingleNode(".//cus:MessageBody", mgr)
                            JmenoVykazu = DejJmenoVykazu(nEvent.FirstChild.Name)
                            lstVykazy.Add(JmenoVykazu)
                        End If
                    Else
                        lstVykazy.Add(JmenoVykazu)
                    End If
                Next

                Return lstVykazy

            End If

        Catch ex As Exception
            ' A parse error returns Nothing, while a missing file returns an empty list, so
            ' callers must handle both.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Pokud je v importu PKZ ID žádanky, pak se coby je stahován z web služba, v souboru se uvádí jen InboxID, 
    ''' pokud je však import dováděn z běžného poskytnutého xml, pak v něm se nachází přímo IČO, ale může tam být i prázdný identifikátor. 
    ''' Pak je třeba vyžadovat po uživateli, ať si zadání dořeší. 
    ''' POZOR, funkce spouští událost, která musí být zpracována v nadřízené aplikaci, která import provádí. Ta by měla mít v sobě meeegaprezentaci se všemi paletami potřebnými k provedení zadání.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function IcoProZadankuPkzOdUzivatele(JmenoSouboru As String, objVykaz As Object) As String
        Dim e As New ZadankaPkzImportEventArgs
        e.JmenoSouboru = JmenoSouboru
        ' objVykaz must be an Inbox52.ZadankaPKZ, otherwise the cast throws.
        e.ZadankaIdentifikace = CType(CType(objVykaz, Inbox52.ZadankaPKZ).ZadankaIdentifikace, Inbox52.IdentifikatorType).Value

        ' Handlers run synchronously and fill Ico or Storno on e before control returns here.
        RaiseEvent ZadankaPkzImport(Me, e)

        ' A cancel returns an empty string, which callers treat as a missing ICO.
        If e.Storno = True Then
            PripojDoSouboru(JmenoLogu, "Uživatel stornoval import žádanky PKZ ze souboru " & JmenoSouboru, True)
            Return ""
        End If

        Return e.Ico
    End Function

    ''' <summary>
    ''' Rozluští dodaný xml uzel, zda se jedná o obal výkazů. Pokud byl uzel akceptován a zpracován, pak funkce vrací True, jinak False.
    ''' </summary>
    ''' <param name="nXml"></param>
    ''' <param name="RetObjEnvelope"></param>
    ''' <param name="RetObjVykaz"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RozeberObsahObalkyVykazu(ByVal nXml As XmlNode, ByVal JmenoSouboru As String, ByRef retObjEnvelope As Object, ByRef retObjVykaz As Object, ByRef retStrIco As String) As Boolean
        ' The comparison uses LocalName, so any prefix is accepted, but the name itself must match
        ' exactly in case.
        If String.Compare(nXml.LocalName, "Envelope") = 0 Then
            '' text je výkazem obalený, doporučuje příjemci text, který je v Message body, a jeho typ ověřit v hlavičce
            retObjEnvelope = Deserializuj(nXml.OuterXml, "Envelope", JmenoLogu)
            If retObjEnvelope Is Nothing = False And TypeOf (retObjEnvelope) Is Inbox52.EnvelopeType Then
                Dim typEnvelope As Inbox52.EnvelopeType = CType(retObjEnvelope, Inbox52.EnvelopeType)
                ' This assumes the envelope body holds a MessageType. Any other content throws,
                ' and the exception is caught by the caller's Try.
                Dim typMessage As Inbox52.MessageType = CType(typEnvelope.EnvelopeBody.Item, Inbox52.MessageType)
                retObjVykaz = typMessage.MessageBody.Item
                Dim typRecipient As Inbox52.RecipientSubjectType = typEnvelope.EnvelopeHeader.Recipient
                ' The ICO is taken from the envelope's recipient.
                retStrIco = typRecipient.Item.Value
                Return True
            Else
                ' All outputs are cleared on failure so callers can test retObjVykaz for Nothing.
                retObjEnvelope = Nothing
                retObjVykaz = Nothing
                retStrIco = ""
                PripojDoSouboru(JmenoLogu, "Pozor! Nezdařila se deserializace souboru " & JmenoSouboru, True)
                Return False
            End If
        End If

        retObjEnvelope = Nothing
        retObjVykaz = Nothing
        retStrIco = ""
        Return False
    End Function

    Private Function DejJmenoVykazu(JmenoElementu As String) As String
        Dim ret As String = JmenoElementu
        ' InStr is 1-based and returns 0 when there is no colon, so "msg:Envelope" gives
        ' "Envelope" and a name without a prefix is returned unchanged.
        Dim a As Int16 = InStr(JmenoElementu, ":")
        If a Then ret = Mid(JmenoElementu, a + 1)
        Return ret
    End Function


    ''' <summary>
    ''' from string xml to Obj
    ''' </summary>
    ''' <param name="XmlString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Deserializuj(ByVal XmlString As String, ByVal VykazName As String, JmenoLogu As String) As Object
        Dim ret As Object = Nothing

        Try
            ' A name with no mapping gives Nothing. That case is logged as unsupported and the
            ' function returns Nothing.
            Dim VykazType As Type = DejTypKDeserializaci(VykazName)

            If VykazType Is Nothing = False Then

                ' create serializer
                Dim serializer As XmlSerializer = New XmlSerializer(VykazType, DejNamespaceDleTypuVykazu(VykazType))


                ' neznámé elementy/atributy
                AddHandler serializer.UnknownElement, AddressOf serializer_UnknownElement
                AddHandler serializer.UnknownAttribute, AddressOf serializer_UnknownAttribute


                ' deserialize the object
                Dim s = XmlString
                ' Rewrites the first namespace name to the second, so documents written with
                ' either name deserialize into the same type. The replacement is case-sensitive
                ' and applies to the whole text.
                s = Replace(s, "schemas:VykazFin212M:v1", "schemas:Fin_2_12_m:v1")

                ' create StringReader object to read from string
                Dim reader As StringReader = New StringReader(s)
                Dim xmlReader As XmlTextReader = New XmlTextReader(reader)
                ' With no resolver, external DTDs and entities referenced by the file are not
                ' fetched.
                xmlReader.XmlResolver = Nothing
                Dim res As Object = serializer.Deserialize(xmlReader)

                ' This flag is set from the raw text after deserializing and overrides whatever
                ' the serializer produced. The match is case-sensitive and needs the closing tag
                ' to be followed directly by "true", so a value written as "1" or " true" leaves
                ' it unchanged.
                If TypeOf (res) Is Inbox40.SchvalovaniUZ And InStr(s, "ZaverkaUcetniMimoradna>true") Then
                    Dim schvalovaniUz As Inbox40.SchvalovaniUZ = res
                    schvalovaniUz.Vykaz.ZaverkaUcetniMimoradna.Value = True
                    res = schvalovaniUz
                End If

                ' An empty JmenoLogu suppresses all logging in this function.
                If JmenoLogu <> "" Then PripojDoSouboru(JmenoLogu, "Výkaz " & VykazName & " serializován do objektu: " & res.GetType.ToString, True)
                xmlReader.Close()
                reader.Close()
                Return res
            Else
                If JmenoLogu <> "" Then PripojDoSouboru(JmenoLogu, "Pozor! Tento typ výkazu " & VykazName & " není podporován pro nahrání.", True)
                Exit Function
            End If

        Catch ex As Exception
            Dim err As String = ""
            If ex.InnerException IsNot Nothing Then
                ' XmlSerializer wraps reading errors in an InvalidOperationException. The
                ' XmlException thrown by the unknown-node handlers therefore arrives as the inner
                ' exception, and only its message is logged.
                If TypeOf (ex.InnerException) Is XmlException Then
                    err = ex.InnerException.Message
                Else
                    err = "Při deserializaci " & VykazName & " zjištěny problémy: " & ex.Message & vbNewLine & ex.InnerException.Message
                End If
            Else
                err = "Při deserializaci " & VykazName & " detekovány problémy: " & ex.Message
            End If
            If JmenoLogu <> "" Then PripojDoSouboru(JmenoLogu, err, True)
        End Try

        Return ret

    End Function

    Private Sub serializer_UnknownElement(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlElementEventArgs)
        ' Any element the target type does not map aborts the whole deserialization, so a single
        ' extra element makes the statement unloadable.
        Throw New XmlException("XML soubor má chybnou strukturu, nalezen neznámý element: " & e.Element.Name)
    End Sub

    Private Sub serializer_UnknownAttribute(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlAttributeEventArgs)
        Dim attr As System.Xml.XmlAttribute = e.Attr
        ' Only these two qualified names are tolerated, compared without regard to case. The same
        ' attribute under another prefix still aborts deserialization.
        If String.Compare(attr.Name, "xsi:schemaLocation", True) = 0 Or String.Compare(attr.Name, "d2p1:type", True) = 0 Then Return
        Throw New XmlException("XML soubor má chybnou strukturu, nalezen neznámý atribut: " & attr.Name)
    End Sub

    Public Shared Function DeserializujObecnyXML(XmlString As String, ByVal typKDeserializaci As Type) As Object
        Dim ret As Object = Nothing

        ' There is no Try and no unknown-node handler here. Unknown elements are ignored and
        ' errors reach the caller.
        Dim serializer As XmlSerializer = New XmlSerializer(typKDeserializaci, Csuis.XMLTools.GetXmlNamespaceVykazu(typKDeserializaci))
        Dim reader As StringReader = New StringReader(XmlString)
        Dim xmlReader As XmlTextReader = New XmlTextReader(reader)
        xmlReader.XmlResolver = Nothing
        ret = serializer.Deserialize(xmlReader)
        xmlReader.Close()
        reader.Close()

        Return ret
    End Function

    ''' <summary>
    ''' Ověření, zda došlo k obalení
    ''' https://blog.commsignia.com/parse-soap-xml-envelope-c/
    ''' </summary>
    ''' <param name="xmlObalka"></param>
    ''' <param name="T"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Funkce viz. DeserializujObalku
    '''</remarks>
    Public Shared Function DeserializujObalku(ByVal xmlObalka As String, ByVal T As Type) As Object
        '' Tady je třeba ověřit, jestli xml není obalen některou obalkou. Pokud ano, pak je třeba sejmout obal a pracovat s tím, co je uvnitř. V pozdějším vývoji. 
        '' ale třeba si nahrát všechny sestavy a hlavně obálky, s jakými bylo přicházeno. 
        xmlObalka = Replace(xmlObalka, "<msg:Envelope ", "<msg:EnvelopeType ")
        xmlObalka = Replace(xmlObalka, "</msg:Envelope>", "</msg:EnvelopeType>")
        Dim reader As StringReader = Nothing
        Dim serializer As XmlSerializer = New XmlSerializer(T, XMLTools.GetXmlNamespaceVykazu(T))

        ' Only types whose name ends in "EnvelopeType", compared without regard to case, are
        ' accepted; any other type gives Nothing.
        If LCase(Right(T.Name, 12)) <> "envelopetype" Then Return Nothing

        Try
            reader = New StringReader(xmlObalka)
            Return serializer.Deserialize(XmlReader.Create(reader))
        Catch
            Return Nothing
        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try
    End Function


    Private Function DejRadCastekVykazu(ByVal objVykaz As Object) As UcetniVykaz.EHodnotaUkazatele
        ' Thousands is the default whenever the header or its unit is missing. objVykaz is
        ' late-bound, so a type without VykazHlavicka throws, the exception is swallowed below,
        ' and the default stays.
        Dim ret As UcetniVykaz.EHodnotaUkazatele = UcetniVykaz.EHodnotaUkazatele.vTisicich

        If objVykaz Is Nothing Then Return ret

        Try
            If objVykaz.VykazHlavicka Is Nothing = False AndAlso objVykaz.VykazHlavicka.FinancniCastkaRad Is Nothing = False Then
                If Val(objVykaz.VykazHlavicka.FinancniCastkaRad.Value) = Val(PredekTvurceVykazu.EFinancniCastkaRad.Jednotky) Then
                    ret = UcetniVykaz.EHodnotaUkazatele.vKorunach
                Else
                    ret = UcetniVykaz.EHodnotaUkazatele.vTisicich
                End If
            End If
        Catch ex As Exception
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Maps a root element name without its prefix to the serializer type. Unlisted names return
    ''' Nothing and are reported as unsupported.
    ''' </summary>
    Private Function DejTypKDeserializaci(JmenoTypu As String) As Type
        DejTypKDeserializaci = Nothing
        Select Case JmenoTypu
            Case "PenezniPrijmyVydaje"
                DejTypKDeserializaci = GetType(Inbox36.PenezniPrijmyVydaje)
            Case "VykazZiskuAztrat"
                DejTypKDeserializaci = GetType(Inbox54.VykazZiskuAztrat)
            Case "Rozvaha"
                DejTypKDeserializaci = GetType(Inbox54.Rozvaha)
            Case "UcetniZaverkaPriloha"
                DejTypKDeserializaci = GetType(Inbox39.UcetniZaverkaPriloha)
            Case "VykazFin212M"
                DejTypKDeserializaci = GetType(Inbox51.VykazFin212M)
            Case "VykazFin212M2026"
                DejTypKDeserializaci = GetType(Inbox56.VykazFin212M2026)
            Case "VykazFinSPO"
                DejTypKDeserializaci = GetType(Inbox54.VykazFinSPO)
            Case "PenezniTokyVlastniKapital"
                DejTypKDeserializaci = GetType(Inbox54.PenezniTokyVlastniKapital)
            Case "ProjektyPartnerstvi"
                DejTypKDeserializaci = GetType(Inbox39.ProjektyPartnerstvi)
            Case "GarancePoskytnute"
                DejTypKDeserializaci = GetType(Inbox39.GarancePoskytnute)
            Case "VykazPAPSouhrn"
                DejTypKDeserializaci = GetType(Inbox50.VykazPAPSouhrn)
            Case "VykazPAPDetailP10"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP10)
            Case "VykazPAPDetailP11"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP11)
            Case "VykazPAPDetailP12"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP12)
            Case "VykazPAPDetailP13"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP13)
            Case "VykazPAPDetailP14"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP14)
            Case "VykazPAPDetailP15"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP15)
            Case "VykazPAPDetailP16"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP16)
            Case "VykazPAPDetailP17"
                DejTypKDeserializaci = GetType(Inbox46.VykazPAPDetailP17)
            Case "SchvalovaniUZ"
                DejTypKDeserializaci = GetType(Inbox40.SchvalovaniUZ)
            Case "SeznamUJDKCS"
                DejTypKDeserializaci = GetType(Inbox54.SeznamUJDKCS)

            Case "VykazPKPCast1"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast1)
            Case "VykazPKPCast2"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast2)
            Case "VykazPKPCast3"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast3)
            Case "VykazPKPCast4"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast4)
            Case "VykazPKPCast5"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast5)
            Case "VykazPKPCast6"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKPCast6)
            Case "VykazPrehledUveru"
                DejTypKDeserializaci = GetType(Inbox52.VykazPrehledUveru)

            Case "VykazTransferyPoskytnute"
                DejTypKDeserializaci = GetType(Inbox50.VykazTransferyPoskytnute)
            Case "VykazVysvetleniSkutecnosti"
                DejTypKDeserializaci = GetType(Inbox50.VykazVysvetleniSkutecnosti)

            Case "VykazPKZ"
                DejTypKDeserializaci = GetType(Inbox52.VykazPKZ)
            Case "ZadankaPKZ"
                DejTypKDeserializaci = GetType(Inbox52.ZadankaPKZ)

            Case "Envelope"
                DejTypKDeserializaci = GetType(Inbox52.EnvelopeType)

            Case Else
                DejTypKDeserializaci = Nothing
        End Select

    End Function

    Private Function DejNamespaceDleTypuVykazu(vykazType As Type) As String
        Return Csuis.XMLTools.GetXmlNamespaceVykazu(vykazType)

    End Function


End Class
