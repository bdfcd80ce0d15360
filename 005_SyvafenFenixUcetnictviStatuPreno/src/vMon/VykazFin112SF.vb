' Maps a message body, a shared report header and the Fin 1-12 SF report onto XML, so that
' System.Xml.Serialization.XmlSerializer can read and write them. MessageBodyType holds one report
' in an untyped Item, and the runtime type of Item selects the XML element name and namespace.
' VykazFin112SF is one such report: a VykazHlavickaType header, three arrays of budget rows, one
' bank-account block and an array of transfer rows. Every class only stores values in fields
' behind get/set properties, with no checks. On read the serializer fills those properties, and on
' write it walks them in declaration order. Null members are left out of the XML, and arrays are
' handed out as the stored references, not as copies.
Namespace vMon
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
Partial Public Class VykazHlavickaType
    
    ''' <summary>
    ''' XmlSerializer writes the header's child elements in the order the properties are declared
    ''' below. Moving a property changes the element sequence, and the output may then no longer
    ''' match the sequence the schema expects.
    ''' </summary>
    Private subjektICOField As SubjektICOType
    
    ''' <summary>
    ''' Kapitola and the later header members declare no namespace of their own, so they are written
    ''' in the StatementTypes v1 namespace of this class. Only SubjektICO is moved into the
    ''' BusinessTypes v2 namespace by its attribute, and a reader that looks for it under the class
    ''' namespace will not find it.
    ''' </summary>
    Private kapitolaField As KapitolaType1
    
    Private datumSestaveniField As DatumSestaveniType
    
    Private datumVykazField As DatumVykazType
    
    Private financniCastkaRadField As FinancniCastkaRadType
    
    Private financniCastkaMenaField As MenaKodVycetType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:BusinessTypes:v2")>  _
    Public Property SubjektICO() As SubjektICOType
        Get
            Return Me.subjektICOField
        End Get
        Set
            ' No validation is done here. If Nothing is assigned, the serializer omits the
            ' SubjektICO element from the header instead of writing an empty one.
            Me.subjektICOField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Kapitola() As KapitolaType1
        Get
            Return Me.kapitolaField
        End Get
        Set
            Me.kapitolaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumSestaveni() As DatumSestaveniType
        Get
            Return Me.datumSestaveniField
        End Get
        Set
            Me.datumSestaveniField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumVykaz() As DatumVykazType
        Get
            Return Me.datumVykazField
        End Get
        Set
            ' As with every setter in this file, the value is stored as given. Nothing checks the
            ' report date against the compilation date (DatumSestaveni).
            Me.datumVykazField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property FinancniCastkaRad() As FinancniCastkaRadType
        Get
            Return Me.financniCastkaRadField
        End Get
        Set
            Me.financniCastkaRadField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property FinancniCastkaMena() As MenaKodVycetType
        Get
            Return Me.financniCastkaMenaField
        End Get
        Set
            Me.financniCastkaMenaField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
Partial Public Class MessageBodyType
    
    ''' <summary>
    ''' Holds the single report or message carried by the body. Because the field is declared as
    ''' Object, the compiler accepts any value, but XmlSerializer accepts only the runtime types
    ''' listed on Item. Any other type makes serialization fail with an InvalidOperationException.
    ''' </summary>
    Private itemField As Object
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("VykazFin112SF", GetType(VykazFin112SF), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazFin204U", GetType(VykazFin204U), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazFin212M", GetType(VykazFin212M), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazFin104OSS", GetType(VykazFin104OSS), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_REF:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", GetType(VykazFinSPO), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", GetType(VykazFinSPO3), [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazNAR112U", GetType(VykazNAR112U), [Namespace]:="urn:cz:isvs:micr:schemas:NAR_1_12_U:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP10", GetType(VykazPAPDetailP10), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP11", GetType(VykazPAPDetailP11), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP12", GetType(VykazPAPDetailP12), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP13", GetType(VykazPAPDetailP13), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP14", GetType(VykazPAPDetailP14), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP15", GetType(VykazPAPDetailP15), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP16", GetType(VykazPAPDetailP16), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP17", GetType(VykazPAPDetailP17), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazPAPSouhrn", GetType(VykazPAPSouhrn), [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("PenezniTokyVlastniKapital", GetType(PenezniTokyVlastniKapital), [Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("PenezniTokyVyhlaska503", GetType(PenezniTokyVyhlaska503), [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazROP2010", GetType(VykazROP2010), [Namespace]:="urn:cz:isvs:micr:schemas:ROP_2010:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("RozvahaOSS", GetType(RozvahaOSS), [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("RozvahaPO", GetType(RozvahaPO), [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("RozvahaSF", GetType(RozvahaSF), [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaSF:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("RozvahaUSC", GetType(RozvahaUSC), [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("RozvahaVyhlaska503", GetType(RozvahaVyhlaska503), [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("SchvalovaniUZ", GetType(SchvalovaniUZ), [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("MajetekDisponibilniSoupis", GetType(MajetekDisponibilniSoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("ProstredkyPenezniSoupis", GetType(ProstredkyPenezniSoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("PohledavkySoupis", GetType(PohledavkySoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("PohledavkyPodmineneSoupis", GetType(PohledavkyPodmineneSoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("ZavazkySoupis", GetType(ZavazkySoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("ZavazkyPodmineneSoupis", GetType(ZavazkyPodmineneSoupis), [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPriloha", GetType(UcetniZaverkaPriloha), [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPrilohaVyhlaska503", GetType(UcetniZaverkaPrilohaVyhlaska503), [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("UpominkaZaznamUcetni", GetType(UpominkaZaznamUcetni), [Namespace]:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratOSS", GetType(VykazZiskuAztratOSS), [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratPO", GetType(VykazZiskuAztratPO), [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratSF", GetType(VykazZiskuAztratSF), [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratSF:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratUSC", GetType(VykazZiskuAztratUSC), [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratVyhlaska503", GetType(VykazZiskuAztratVyhlaska503), [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("VykazZAM104", GetType(VykazZAM104), [Namespace]:="urn:cz:isvs:micr:schemas:ZAM_1_04:v1"),  _
     System.Xml.Serialization.XmlElementAttribute("Informace", GetType(InformaceType)),  _
     System.Xml.Serialization.XmlElementAttribute("Pozadavek", GetType(PozadavekType)),  _
     System.Xml.Serialization.XmlElementAttribute("SeznamUJDKCS", GetType(SeznamUJDKCS), [Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Property Item() As Object
        Get
            ' On read, the serializer picks the class from the element's local name together with
            ' its namespace. The two VykazFinSPO entries share a name and are told apart only by
            ' namespace: Fin_SPO yields VykazFinSPO, and Fin_SPO_RIS yields VykazFinSPO3. Callers
            ' must test the runtime type, for example TypeOf Item Is VykazFin112SF, before
            ' casting.
            Return Me.itemField
        End Get
        Set
            ' On write, the runtime type of the value chooses the element. A VykazFin112SF
            ' instance goes out as VykazFin112SF in the Fin_1_12_SF namespace. Informace and
            ' Pozadavek, listed without a namespace, take the Cus v1 namespace of this class. If
            ' the value is Nothing, no child element is written.
            Me.itemField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SF
    
    ''' <summary>
    ''' Mapped as an anonymous XML type, so this report exists in XML only as the VykazFin112SF
    ''' element and has no type name of its own. Its six parts are written in the order the
    ''' properties are declared.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Each row array in this class is written as a wrapper element whose children are all named
    ''' VykazRadek. Because IsNullable is False, a Nothing entry inside the array is skipped rather
    ''' than written as a nil element. A Nothing array omits the wrapper entirely, while an empty
    ''' array writes the wrapper with no rows.
    ''' </summary>
    Private prijmyRozpoctoveField() As VykazFin112SFVykazRadek
    
    ''' <summary>
    ''' The expenditure rows use VykazFin112SFVykazRadek1, a separate class from the income rows
    ''' even though the members match. An array of one row class therefore cannot be assigned to the
    ''' other property without copying each member.
    ''' </summary>
    Private vydajeRozpoctoveField() As VykazFin112SFVykazRadek1
    
    ''' <summary>
    ''' The recapitulation rows have no budget codes. Each is identified by a name and a row number
    ''' and carries the same three amounts as the budget rows.
    ''' </summary>
    Private rekapitulacePrijmyVydajeField() As VykazFin112SFVykazRadek2
    
    ''' <summary>
    ''' Unlike the row arrays, this part is a single object that wraps one VykazRadek, so this
    ''' report holds at most one bank-account row. The Fin 2-04 U report declares the same part as
    ''' an array of rows.
    ''' </summary>
    Private uctyBankovniStavyAObratyField As VykazFin112SFUctyBankovniStavyAObraty
    
    ''' <summary>
    ''' Uses TransferyPujckyPoskytnuteTypeVykazRadek1, which is a different class from the transfer
    ''' row of the Fin 2-04 U report. Rows cannot be shared between the two reports without copying
    ''' their members.
    ''' </summary>
    Private transferyPujckyPoskytnuteField() As TransferyPujckyPoskytnuteTypeVykazRadek1
    
    '''<remarks/>
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property PrijmyRozpoctove() As VykazFin112SFVykazRadek()
        Get
            ' Returns the stored array itself, not a copy. Changing its elements changes the
            ' report directly, and the serializer writes whatever the array holds at that moment.
            Return Me.prijmyRozpoctoveField
        End Get
        Set
            ' When reading, the serializer builds the complete array and assigns it through this
            ' setter in one step. A setter that ignored or altered the value would lose the parsed
            ' rows.
            Me.prijmyRozpoctoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property VydajeRozpoctove() As VykazFin112SFVykazRadek1()
        Get
            Return Me.vydajeRozpoctoveField
        End Get
        Set
            Me.vydajeRozpoctoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property RekapitulacePrijmyVydaje() As VykazFin112SFVykazRadek2()
        Get
            Return Me.rekapitulacePrijmyVydajeField
        End Get
        Set
            Me.rekapitulacePrijmyVydajeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UctyBankovniStavyAObraty() As VykazFin112SFUctyBankovniStavyAObraty
        Get
            Return Me.uctyBankovniStavyAObratyField
        End Get
        Set
            Me.uctyBankovniStavyAObratyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property TransferyPujckyPoskytnute() As TransferyPujckyPoskytnuteTypeVykazRadek1()
        Get
            Return Me.transferyPujckyPoskytnuteField
        End Get
        Set
            Me.transferyPujckyPoskytnuteField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SFVykazRadek
    
    ''' <summary>
    ''' This is an income row. The four code members come first and the three FinancniCastkaType
    ''' amounts follow, each written as a child element in declaration order.
    ''' </summary>
    Private paragrafField As ParagrafRozpoctovaSkladbaType
    
    Private polozkaField As PolozkaRozpoctovaSkladbaType
    
    Private nastrojField As FinancovaniNastrojType
    
    Private jednotkaProstorovaField As FinancovaniZdrojType
    
    ''' <summary>
    ''' The approved budget, the budget after changes and the result are stored independently. The
    ''' class neither derives one from another nor checks that they agree, so whatever the caller
    ''' assigns is what gets written.
    ''' </summary>
    Private rozpocetSchvalenyField As FinancniCastkaType
    
    Private rozpocetPoZmenachField As FinancniCastkaType
    
    ''' <summary>
    ''' A Nothing result is omitted from the row rather than being written as zero.
    ''' </summary>
    Private vysledekField As FinancniCastkaType
    
    '''<remarks/>
    Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
        Get
            Return Me.paragrafField
        End Get
        Set
            Me.paragrafField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Polozka() As PolozkaRozpoctovaSkladbaType
        Get
            Return Me.polozkaField
        End Get
        Set
            Me.polozkaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Nastroj() As FinancovaniNastrojType
        Get
            Return Me.nastrojField
        End Get
        Set
            Me.nastrojField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property JednotkaProstorova() As FinancovaniZdrojType
        Get
            Return Me.jednotkaProstorovaField
        End Get
        Set
            Me.jednotkaProstorovaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetSchvaleny() As FinancniCastkaType
        Get
            Return Me.rozpocetSchvalenyField
        End Get
        Set
            Me.rozpocetSchvalenyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetPoZmenach() As FinancniCastkaType
        Get
            Return Me.rozpocetPoZmenachField
        End Get
        Set
            Me.rozpocetPoZmenachField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vysledek() As FinancniCastkaType
        Get
            Return Me.vysledekField
        End Get
        Set
            Me.vysledekField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
Partial Public Class ParagrafRozpoctovaSkladbaType
    Inherits IdentifikatorType
    
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
Partial Public Class PolozkaRozpoctovaSkladbaType
    Inherits IdentifikatorType
    
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SFVykazRadek1
    
    ''' <summary>
    ''' This expenditure row has the same members and element order as the income row. It is kept as
    ''' its own class, so it maps to the anonymous row type under the VydajeRozpoctove wrapper.
    ''' </summary>
    Private paragrafField As ParagrafRozpoctovaSkladbaType
    
    Private polozkaField As PolozkaRozpoctovaSkladbaType
    
    Private nastrojField As FinancovaniNastrojType
    
    Private jednotkaProstorovaField As FinancovaniZdrojType
    
    Private rozpocetSchvalenyField As FinancniCastkaType
    
    Private rozpocetPoZmenachField As FinancniCastkaType
    
    Private vysledekField As FinancniCastkaType
    
    '''<remarks/>
    Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
        Get
            Return Me.paragrafField
        End Get
        Set
            Me.paragrafField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Polozka() As PolozkaRozpoctovaSkladbaType
        Get
            Return Me.polozkaField
        End Get
        Set
            Me.polozkaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Nastroj() As FinancovaniNastrojType
        Get
            Return Me.nastrojField
        End Get
        Set
            Me.nastrojField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property JednotkaProstorova() As FinancovaniZdrojType
        Get
            Return Me.jednotkaProstorovaField
        End Get
        Set
            Me.jednotkaProstorovaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetSchvaleny() As FinancniCastkaType
        Get
            Return Me.rozpocetSchvalenyField
        End Get
        Set
            Me.rozpocetSchvalenyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetPoZmenach() As FinancniCastkaType
        Get
            Return Me.rozpocetPoZmenachField
        End Get
        Set
            Me.rozpocetPoZmenachField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vysledek() As FinancniCastkaType
        Get
            Return Me.vysledekField
        End Get
        Set
            Me.vysledekField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SFVykazRadek2
    
    ''' <summary>
    ''' This recapitulation row uses a name and a row number in place of the budget codes, followed
    ''' by the three amounts in the order shown.
    ''' </summary>
    Private nazevField As nazevType2
    
    Private radekCisloField As radekCisloCastIIIType2
    
    Private rozpocetSchvalenyField As FinancniCastkaType
    
    Private rozpocetPoZmenachField As FinancniCastkaType
    
    Private vysledekField As FinancniCastkaType
    
    '''<remarks/>
    Public Property Nazev() As nazevType2
        Get
            Return Me.nazevField
        End Get
        Set
            Me.nazevField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RadekCislo() As radekCisloCastIIIType2
        Get
            Return Me.radekCisloField
        End Get
        Set
            Me.radekCisloField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetSchvaleny() As FinancniCastkaType
        Get
            Return Me.rozpocetSchvalenyField
        End Get
        Set
            Me.rozpocetSchvalenyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RozpocetPoZmenach() As FinancniCastkaType
        Get
            Return Me.rozpocetPoZmenachField
        End Get
        Set
            Me.rozpocetPoZmenachField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vysledek() As FinancniCastkaType
        Get
            ' As in the budget rows, the result is not computed from the two budget amounts. The
            ' value is written exactly as assigned.
            Return Me.vysledekField
        End Get
        Set
            Me.vysledekField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SFUctyBankovniStavyAObraty
    
    ''' <summary>
    ''' This is the block's only row. If the block is set but this row is Nothing, the
    ''' UctyBankovniStavyAObraty element is written empty.
    ''' </summary>
    Private vykazRadekField As VykazFin112SFUctyBankovniStavyAObratyVykazRadek
    
    '''<remarks/>
    Public Property VykazRadek() As VykazFin112SFUctyBankovniStavyAObratyVykazRadek
        Get
            Return Me.vykazRadekField
        End Get
        Set
            Me.vykazRadekField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class VykazFin112SFUctyBankovniStavyAObratyVykazRadek
    
    ''' <summary>
    ''' A bank-account row holds the account name and row number, then the opening balance, closing
    ''' balance and change of balance, in that element order. ZmenaStavu is neither computed nor
    ''' checked against the two balances. For example, an opening balance of 100, a closing balance
    ''' of 150 and a stored change of 0 are written exactly as given.
    ''' </summary>
    Private ucetNazevField As nazevType2
    
    ''' <summary>
    ''' The class radekCisloCastIVType1 is written under the XML type name radekCisloCastIVType in
    ''' the Fin_1_12_SF namespace. The numeric suffix of the .NET class name never appears in the
    ''' XML.
    ''' </summary>
    Private radekCisloField As radekCisloCastIVType1
    
    Private stavPocatecniField As FinancniCastkaType
    
    Private stavKonecObdobiField As FinancniCastkaType
    
    Private zmenaStavuField As FinancniCastkaType
    
    '''<remarks/>
    Public Property UcetNazev() As nazevType2
        Get
            Return Me.ucetNazevField
        End Get
        Set
            Me.ucetNazevField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RadekCislo() As radekCisloCastIVType1
        Get
            Return Me.radekCisloField
        End Get
        Set
            Me.radekCisloField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property StavPocatecni() As FinancniCastkaType
        Get
            Return Me.stavPocatecniField
        End Get
        Set
            Me.stavPocatecniField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property StavKonecObdobi() As FinancniCastkaType
        Get
            Return Me.stavKonecObdobiField
        End Get
        Set
            Me.stavKonecObdobiField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ZmenaStavu() As FinancniCastkaType
        Get
            Return Me.zmenaStavuField
        End Get
        Set
            ' Like the other amounts, the change of balance has no setter logic, so keeping it
            ' consistent with the two balances is up to the caller.
            Me.zmenaStavuField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="radekCisloCastIVType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class radekCisloCastIVType1
    Inherits IdentifikatorType
    
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class TransferyPujckyPoskytnuteTypeVykazRadek1
    
    ''' <summary>
    ''' A transfer row holds a purpose mark, a territorial code, an item code and an amount, in that
    ''' element order. The purpose mark's class znakUcelovyType1 is written under the XML type name
    ''' znakUcelovyType, so the suffix exists only on the .NET side.
    ''' </summary>
    Private znakUcelovyField As znakUcelovyType1
    
    Private jednotkaUzemniKodField As NutsKodVycetType
    
    Private polozkaField As PolozkaRozpoctovaSkladbaType
    
    Private vysledekField As FinancniCastkaType
    
    '''<remarks/>
    Public Property ZnakUcelovy() As znakUcelovyType1
        Get
            Return Me.znakUcelovyField
        End Get
        Set
            Me.znakUcelovyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property JednotkaUzemniKod() As NutsKodVycetType
        Get
            Return Me.jednotkaUzemniKodField
        End Get
        Set
            Me.jednotkaUzemniKodField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Polozka() As PolozkaRozpoctovaSkladbaType
        Get
            Return Me.polozkaField
        End Get
        Set
            Me.polozkaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vysledek() As FinancniCastkaType
        Get
            ' Returns the stored amount. If it is Nothing, the serializer leaves Vysledek out of
            ' this transfer row.
            Return Me.vysledekField
        End Get
        Set
            Me.vysledekField = value
        End Set
    End Property
End Class
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="znakUcelovyType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
Partial Public Class znakUcelovyType1
    Inherits IdentifikatorType
    
End Class
End Namespace
