' Defines the data classes that XmlSerializer maps to and from XML: a row type in the Cast14
' namespace, detail containers with their row types in the Cast15, Cast16 and Cast17 namespaces,
' and the summary class VykazPAPSouhrn with the classes for its parts Cast1 to Cast4. On reading,
' the serializer creates each object, calls the property setters with the values it finds, and
' builds arrays from the repeated Radek elements. On writing, it calls the getters in the same
' order. The classes do no work beyond holding values: there is no validation, no computed value,
' no shared state between instances and no required call order. Any property may be Nothing at any
' time.
Imports System.Xml.Serialization

Namespace Inbox
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")>  _
Partial Public Class VykazPAPDetailP14Radek
    
    ''' <summary>
    ''' Nothing in this class sets these fields at construction, so each one keeps its type's
    ''' default until a setter runs. When the matching element is missing from the input XML, the
    ''' field simply stays at that default.
    ''' </summary>
    Private partnerField As PartnerIdentifikaceType
    
    ''' <summary>
    ''' KapitalZakladniPodil and KapitalZakladniPodilPoZmene share a type but are fully independent;
    ''' no code here relates one to the other or checks them against each other.
    ''' </summary>
    Private kapitalZakladniPodilField As PodilProcentoType
    
    Private kapitalZakladniPodilPoZmeneField As PodilProcentoType
    
    ''' <summary>
    ''' The seven FinancniCastkaType fields from here to cenaPodiluProdejniField are stored
    ''' separately, and no total or balance is derived from them. Any arithmetic relation a consumer
    ''' expects between these amounts has to be checked outside this class.
    ''' </summary>
    Private kapitalVlastniCelkemField As FinancniCastkaType
    
    Private kapitalZakladniField As FinancniCastkaType
    
    Private fondyKapitaloveField As FinancniCastkaType
    
    Private fondyRezervniNedelitelneOstatniZeZiskuField As FinancniCastkaType
    
    Private vysledekHospodareniLetaMinulaField As FinancniCastkaType
    
    Private vysledekHospodareniObdobiBezneField As FinancniCastkaType
    
    Private cenaPodiluPorizovaciField As FinancniCastkaType
    
    Private cenaPodiluProdejniField As FinancniCastkaType
    
    ''' <summary>
    ''' The date is kept as whatever DatumType holds, and nothing compares it with the before and
    ''' after values around it.
    ''' </summary>
    Private datumZmenyMajetkoveUcastiField As DatumType
    
    ''' <summary>
    ''' vlivPoZmeneField is a PodilProcentoType while vlivField is a VlivVycetType, so the two
    ''' cannot be assigned to each other even though their names pair up.
    ''' </summary>
    Private vlivPoZmeneField As PodilProcentoType
    
    Private vlivField As VlivVycetType
    
    ''' <summary>
    ''' Every property in this file follows this pattern: the getter returns the field and the
    ''' setter stores the value as given. Without an XmlElement attribute, the property maps to a
    ''' child element of the same name in the class's XmlType namespace. XmlSerializer writes the
    ''' elements in the order the properties are declared, so reordering properties changes the XML
    ''' that is produced.
    ''' </summary>
    Public Property Partner() As PartnerIdentifikaceType
        Get
            Return Me.partnerField
        End Get
        Set
            ' No validation and no change notification. If the type is a reference type, storing
            ' Nothing here makes the serializer leave the Partner element out of the output.
            Me.partnerField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Read and written as the KapitalZakladniPodil element, second in the sequence after Partner.
    ''' </summary>
    Public Property KapitalZakladniPodil() As PodilProcentoType
        Get
            Return Me.kapitalZakladniPodilField
        End Get
        Set
            Me.kapitalZakladniPodilField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Independent of KapitalZakladniPodil. Setting one does not update the other.
    ''' </summary>
    Public Property KapitalZakladniPodilPoZmene() As PodilProcentoType
        Get
            Return Me.kapitalZakladniPodilPoZmeneField
        End Get
        Set
            Me.kapitalZakladniPodilPoZmeneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized third among the amounts' neighbours, right after the two share properties.
    ''' Nothing here compares it with KapitalZakladni or the fund amounts that follow.
    ''' </summary>
    Public Property KapitalVlastniCelkem() As FinancniCastkaType
        Get
            Return Me.kapitalVlastniCelkemField
        End Get
        Set
            Me.kapitalVlastniCelkemField = value
        End Set
    End Property
    
    Public Property KapitalZakladni() As FinancniCastkaType
        Get
            Return Me.kapitalZakladniField
        End Get
        Set
            Me.kapitalZakladniField = value
        End Set
    End Property
    
    Public Property FondyKapitalove() As FinancniCastkaType
        Get
            Return Me.fondyKapitaloveField
        End Get
        Set
            Me.fondyKapitaloveField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The longest element name in this class; renaming the property would rename the XML element
    ''' as well, because no XmlElement attribute pins the name.
    ''' </summary>
    Public Property FondyRezervniNedelitelneOstatniZeZisku() As FinancniCastkaType
        Get
            Return Me.fondyRezervniNedelitelneOstatniZeZiskuField
        End Get
        Set
            Me.fondyRezervniNedelitelneOstatniZeZiskuField = value
        End Set
    End Property
    
    Public Property VysledekHospodareniLetaMinula() As FinancniCastkaType
        Get
            Return Me.vysledekHospodareniLetaMinulaField
        End Get
        Set
            Me.vysledekHospodareniLetaMinulaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stored as supplied. Sign and magnitude depend entirely on FinancniCastkaType, because
    ''' nothing here checks them.
    ''' </summary>
    Public Property VysledekHospodareniObdobiBezne() As FinancniCastkaType
        Get
            Return Me.vysledekHospodareniObdobiBezneField
        End Get
        Set
            Me.vysledekHospodareniObdobiBezneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CenaPodiluPorizovaci and CenaPodiluProdejni are separate amounts; no difference or gain is
    ''' computed from them here.
    ''' </summary>
    Public Property CenaPodiluPorizovaci() As FinancniCastkaType
        Get
            Return Me.cenaPodiluPorizovaciField
        End Get
        Set
            Me.cenaPodiluPorizovaciField = value
        End Set
    End Property
    
    Public Property CenaPodiluProdejni() As FinancniCastkaType
        Get
            Return Me.cenaPodiluProdejniField
        End Get
        Set
            Me.cenaPodiluProdejniField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Emitted between the price amounts and the two influence properties; moving the declaration
    ''' would move the element.
    ''' </summary>
    Public Property DatumZmenyMajetkoveUcasti() As DatumType
        Get
            Return Me.datumZmenyMajetkoveUcastiField
        End Get
        Set
            Me.datumZmenyMajetkoveUcastiField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Note the type is PodilProcentoType, the same as the share properties, not VlivVycetType like
    ''' Vliv.
    ''' </summary>
    Public Property VlivPoZmene() As PodilProcentoType
        Get
            Return Me.vlivPoZmeneField
        End Get
        Set
            Me.vlivPoZmeneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Last element of the row. If the type is a reference type, a Nothing value omits the element
    ''' rather than writing an empty one.
    ''' </summary>
    Public Property Vliv() As VlivVycetType
        Get
            Return Me.vlivField
        End Get
        Set
            Me.vlivField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")>  _
Partial Public Class VykazPAPDetailP15
    
    ''' <summary>
    ''' VykazPAPDetailP15 pairs one header with two arrays of Cast15RadekPlnyTypeRadek. Only
    ''' Sloupec01 and Sloupec04 exist in this class; the arrays are unrelated to each other and may
    ''' differ in length.
    ''' </summary>
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    ''' <summary>
    ''' Array fields start as Nothing, not as empty arrays, so callers must check for Nothing before
    ''' iterating.
    ''' </summary>
    Private sloupec01Field() As Cast15RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast15RadekPlnyTypeRadek
    
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArrayItem makes Sloupec01 a wrapper element that holds one Radek child per array entry. A
    ''' Nothing array omits the wrapper, while an empty array writes an empty wrapper.
    ''' IsNullable:=false means a Nothing entry inside the array is skipped instead of written as an
    ''' xsi:nil Radek.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast15RadekPlnyTypeRadek()
        Get
            ' Returns the stored array itself, so changing its elements changes this object's
            ' content directly.
            Return Me.sloupec01Field
        End Get
        Set
            ' Stores the caller's array reference without copying it. Later changes the caller
            ' makes to that array show up here and in the next serialization.
            Me.sloupec01Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same item type and wrapping rules as Sloupec01, serialized after it as the Sloupec04 wrapper
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast15RadekPlnyTypeRadek()
        Get
            Return Me.sloupec04Field
        End Get
        Set
            Me.sloupec04Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")>  _
Partial Public Class Cast15RadekPlnyTypeRadek
    
    ''' <summary>
    ''' One row holds an item number and an amount. Nothing here enforces that PolozkaCislo values
    ''' are unique within a column array, so duplicate rows pass through unchanged in both
    ''' directions.
    ''' </summary>
    Private polozkaCisloField As Cast15PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    ''' <summary>
    ''' Written before Castka inside each Radek element, following declaration order.
    ''' </summary>
    Public Property PolozkaCislo() As Cast15PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The amount for this row's item; a row with no Castka set keeps the field's default.
    ''' </summary>
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
Partial Public Class VykazPAPDetailP16
    
    ''' <summary>
    ''' VykazPAPDetailP16 has the same shape as VykazPAPDetailP15, but its XmlType namespace is
    ''' Cast16 and its rows use Cast16RadekPlnyTypeRadek. The two classes therefore read and write
    ''' different XML and cannot be swapped.
    ''' </summary>
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    ''' <summary>
    ''' Both Cast16 column arrays start as Nothing, just like their Cast15 counterparts.
    ''' </summary>
    Private sloupec01Field() As Cast16RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast16RadekPlnyTypeRadek
    
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A wrapper element named Sloupec01 holding Radek children. Nothing entries are dropped on
    ''' write because IsNullable is false.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast16RadekPlnyTypeRadek()
        Get
            Return Me.sloupec01Field
        End Get
        Set
            ' Stores the reference as given, with no copy and no check of the row contents.
            Me.sloupec01Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized after Sloupec01. Only columns 01 and 04 are modelled in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast16RadekPlnyTypeRadek()
        Get
            Return Me.sloupec04Field
        End Get
        Set
            Me.sloupec04Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
Partial Public Class Cast16RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Unlike the Cast15 row, this row carries a third value, PartnerUcetPodrozvahovy, between the
    ''' item number and the amount. Element order inside Radek follows the field and property order
    ''' here.
    ''' </summary>
    Private polozkaCisloField As Cast16PolozkaCisloPlnaType
    
    Private partnerUcetPodrozvahovyField As PartnerRezidentNerezidentType
    
    Private castkaField As FinancniCastkaType
    
    ''' <summary>
    ''' The item number type is Cast16PolozkaCisloPlnaType, which is distinct from the Cast15 and
    ''' Prehled row types. A number from one part cannot be assigned to another part's row.
    ''' </summary>
    Public Property PolozkaCislo() As Cast16PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Uses PartnerRezidentNerezidentType, the same type as VykazPAPDetailP17Radek.Partner. Because
    ''' the element name differs, the two still map to different XML elements.
    ''' </summary>
    Public Property PartnerUcetPodrozvahovy() As PartnerRezidentNerezidentType
        Get
            Return Me.partnerUcetPodrozvahovyField
        End Get
        Set
            Me.partnerUcetPodrozvahovyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Last element of the Cast16 row, written after PartnerUcetPodrozvahovy.
    ''' </summary>
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
Partial Public Class VykazPAPDetailP17
    
    ''' <summary>
    ''' VykazPAPDetailP17 holds a header and a flat list of explanation rows instead of column
    ''' arrays.
    ''' </summary>
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    ''' <summary>
    ''' Starts as Nothing. On read, the serializer builds this array from every Radek element it
    ''' encounters directly under the parent.
    ''' </summary>
    Private radekField() As VykazPAPDetailP17Radek
    
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement, unlike the XmlArrayItem used elsewhere in this file, writes each entry as a
    ''' Radek element directly under the parent with no wrapper. A Nothing array and an empty array
    ''' therefore produce the same XML: no Radek elements at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Radek")>  _
    Public Property Radek() As VykazPAPDetailP17Radek()
        Get
            Return Me.radekField
        End Get
        Set
            ' Assigning a new array replaces the whole row list, and the reference is kept without
            ' a copy.
            Me.radekField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
Partial Public Class VykazPAPDetailP17Radek
    
    ''' <summary>
    ''' Here PolozkaCislo is an IdentifikatorType rather than a part-specific item number type, so
    ''' any identifier value that type accepts can be stored.
    ''' </summary>
    Private polozkaCisloField As IdentifikatorType
    
    ''' <summary>
    ''' Written second within each Cast17 Radek, after PolozkaCislo.
    ''' </summary>
    Private organizaceNazevField As OrganizaceNazevType
    
    ''' <summary>
    ''' Partner uses PartnerRezidentNerezidentType, unlike VykazPAPDetailP14Radek.Partner, which
    ''' uses PartnerIdentifikaceType. Code that copies partners between these rows needs a
    ''' conversion.
    ''' </summary>
    Private partnerField As PartnerRezidentNerezidentType
    
    ''' <summary>
    ''' The amount and the explanation text are stored side by side; nothing here requires
    ''' Vysvetleni to be present when CastkaVysvetlovana is set.
    ''' </summary>
    Private castkaVysvetlovanaField As FinancniCastkaType
    
    Private vysvetleniField As TextType
    
    Public Property PolozkaCislo() As IdentifikatorType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property OrganizaceNazev() As OrganizaceNazevType
        Get
            Return Me.organizaceNazevField
        End Get
        Set
            Me.organizaceNazevField = value
        End Set
    End Property
    
    Public Property Partner() As PartnerRezidentNerezidentType
        Get
            Return Me.partnerField
        End Get
        Set
            Me.partnerField = value
        End Set
    End Property
    
    Public Property CastkaVysvetlovana() As FinancniCastkaType
        Get
            Return Me.castkaVysvetlovanaField
        End Get
        Set
            Me.castkaVysvetlovanaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Final element of the Cast17 row. Its length and content rules live in TextType, not here.
    ''' </summary>
    Public Property Vysvetleni() As TextType
        Get
            Return Me.vysvetleniField
        End Get
        Set
            Me.vysvetleniField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrn
    
    ''' <summary>
    ''' VykazPAPSouhrn groups a header, a comment and nine part objects, each of its own class, all
    ''' in the Prehled namespace. Each part is held by reference and may be Nothing on its own, so a
    ''' summary can carry any subset of the parts.
    ''' </summary>
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    ''' <summary>
    ''' Written between VykazHlavicka and Cast1 because of declaration order.
    ''' </summary>
    Private komentarField As TextType
    
    ''' <summary>
    ''' cast1Field through cast9Field are serialized in ascending order after Komentar. If their
    ''' declarations are reordered, the element order in the output follows.
    ''' </summary>
    Private cast1Field As VykazPAPSouhrnCast1
    
    Private cast2Field As VykazPAPSouhrnCast2
    
    Private cast3Field As VykazPAPSouhrnCast3
    
    Private cast4Field As VykazPAPSouhrnCast4
    
    Private cast5Field As VykazPAPSouhrnCast5
    
    Private cast6Field As VykazPAPSouhrnCast6
    
    Private cast7Field As VykazPAPSouhrnCast7
    
    Private cast8Field As VykazPAPSouhrnCast8
    
    Private cast9Field As VykazPAPSouhrnCast9
    
    ''' <summary>
    ''' The header type is the same VykazUcetniHlavickaType used by the P15, P16 and P17 classes, so
    ''' one header instance could be referenced from several of them.
    ''' </summary>
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    Public Property Komentar() As TextType
        Get
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns the part object itself, so edits made through it change this summary directly.
    ''' </summary>
    Public Property Cast1() As VykazPAPSouhrnCast1
        Get
            Return Me.cast1Field
        End Get
        Set
            ' Replacing Cast1 discards the reference to the previous part object; nothing copies
            ' its rows over.
            Me.cast1Field = value
        End Set
    End Property
    
    Public Property Cast2() As VykazPAPSouhrnCast2
        Get
            Return Me.cast2Field
        End Get
        Set
            Me.cast2Field = value
        End Set
    End Property
    
    Public Property Cast3() As VykazPAPSouhrnCast3
        Get
            Return Me.cast3Field
        End Get
        Set
            Me.cast3Field = value
        End Set
    End Property
    
    Public Property Cast4() As VykazPAPSouhrnCast4
        Get
            Return Me.cast4Field
        End Get
        Set
            Me.cast4Field = value
        End Set
    End Property
    
    Public Property Cast5() As VykazPAPSouhrnCast5
        Get
            Return Me.cast5Field
        End Get
        Set
            Me.cast5Field = value
        End Set
    End Property
    
    Public Property Cast6() As VykazPAPSouhrnCast6
        Get
            Return Me.cast6Field
        End Get
        Set
            Me.cast6Field = value
        End Set
    End Property
    
    Public Property Cast7() As VykazPAPSouhrnCast7
        Get
            Return Me.cast7Field
        End Get
        Set
            Me.cast7Field = value
        End Set
    End Property
    
    Public Property Cast8() As VykazPAPSouhrnCast8
        Get
            Return Me.cast8Field
        End Get
        Set
            Me.cast8Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Cast9 is the last child element of the summary.
    ''' </summary>
    Public Property Cast9() As VykazPAPSouhrnCast9
        Get
            Return Me.cast9Field
        End Get
        Set
            Me.cast9Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast1
    
    ''' <summary>
    ''' VykazPAPSouhrnCast1 holds four column arrays, 01 to 04, all of the same row type. The
    ''' columns are independent arrays; nothing aligns entries by index or by PolozkaCislo across
    ''' them.
    ''' </summary>
    Private sloupec01Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec02Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec03Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast1RadekPlnyTypeRadek
    
    ''' <summary>
    ''' A wrapper element Sloupec01 with Radek children. A Nothing array omits the wrapper and an
    ''' empty array writes an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec01Field
        End Get
        Set
            Me.sloupec01Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec02() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec02Field
        End Get
        Set
            Me.sloupec02Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec03() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec03Field
        End Get
        Set
            Me.sloupec03Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Last of the four Cast1 columns in output order.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec04Field
        End Get
        Set
            Me.sloupec04Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast1RadekPlnyTypeRadek
    
    ''' <summary>
    ''' The Prehled-namespace row for part 1: an item number of Cast1PolozkaCisloPlnaType and an
    ''' amount, with no uniqueness check on the number.
    ''' </summary>
    Private polozkaCisloField As Cast1PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    ''' <summary>
    ''' Written first in each Radek; the allowed numbers come from Cast1PolozkaCisloPlnaType, not
    ''' from this class.
    ''' </summary>
    Public Property PolozkaCislo() As Cast1PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast2
    
    ''' <summary>
    ''' VykazPAPSouhrnCast2 numbers its columns 05 and 06 rather than starting at 01. The property
    ''' names fix the wrapper element names.
    ''' </summary>
    Private sloupec05Field() As Cast2RadekPlnyTypeRadek
    
    Private sloupec06Field() As Cast2RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Same wrapping as the other column arrays: a Sloupec05 element with Radek items, and Nothing
    ''' entries skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec05() As Cast2RadekPlnyTypeRadek()
        Get
            Return Me.sloupec05Field
        End Get
        Set
            Me.sloupec05Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec06() As Cast2RadekPlnyTypeRadek()
        Get
            Return Me.sloupec06Field
        End Get
        Set
            Me.sloupec06Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast2RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Same layout as Cast1RadekPlnyTypeRadek, but its item number type is
    ''' Cast2PolozkaCisloPlnaType, so rows cannot be moved between part 1 and part 2 arrays.
    ''' </summary>
    Private polozkaCisloField As Cast2PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast2PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast3
    
    ''' <summary>
    ''' VykazPAPSouhrnCast3 mirrors Cast2, with columns 05 and 06 and its own row type
    ''' Cast3RadekPlnyTypeRadek.
    ''' </summary>
    Private sloupec05Field() As Cast3RadekPlnyTypeRadek
    
    Private sloupec06Field() As Cast3RadekPlnyTypeRadek
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec05() As Cast3RadekPlnyTypeRadek()
        Get
            Return Me.sloupec05Field
        End Get
        Set
            Me.sloupec05Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Sloupec06 is written after Sloupec05 and is independent of it in length and content.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec06() As Cast3RadekPlnyTypeRadek()
        Get
            Return Me.sloupec06Field
        End Get
        Set
            Me.sloupec06Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast3RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Uses Cast3PolozkaCisloPlnaType for the item number; otherwise it matches the part 1 and part
    ''' 2 rows.
    ''' </summary>
    Private polozkaCisloField As Cast3PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast3PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast4
    
    ''' <summary>
    ''' VykazPAPSouhrnCast4 has twenty-three column arrays with three-digit numbers. Their
    ''' declaration order is not numeric: 433 sits between 419 and 420, 467 comes before 463, and
    ''' 483 comes before 470. Because output element order follows declaration order, that sequence
    ''' has to stay as it is.
    ''' </summary>
    Private sloupec402Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec403Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec404Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec405Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec408Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec409Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec410Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec411Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec412Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec413Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec419Field() As Cast4RadekPlnyTypeRadek
    
    ''' <summary>
    ''' sloupec433Field is deliberately placed after sloupec419Field and before sloupec420Field,
    ''' matching where Sloupec433 is declared below.
    ''' </summary>
    Private sloupec433Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec420Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec451Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec458Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec459Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec460Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec461Field() As Cast4RadekPlnyTypeRadek
    
    ''' <summary>
    ''' sloupec467Field is declared ahead of sloupec463Field, and the properties repeat that order.
    ''' </summary>
    Private sloupec467Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec463Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec469Field() As Cast4RadekPlnyTypeRadek
    
    ''' <summary>
    ''' sloupec483Field precedes sloupec470Field, so Sloupec483 is written before Sloupec470.
    ''' </summary>
    Private sloupec483Field() As Cast4RadekPlnyTypeRadek
    
    Private sloupec470Field() As Cast4RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Each Cast4 column is a wrapper element named after the property, holding Radek items of
    ''' Cast4RadekPlnyTypeRadek; Nothing entries are not written.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec402() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec402Field
        End Get
        Set
            Me.sloupec402Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec403() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec403Field
        End Get
        Set
            Me.sloupec403Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec404() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec404Field
        End Get
        Set
            Me.sloupec404Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec405() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec405Field
        End Get
        Set
            Me.sloupec405Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' After Sloupec405 the numbering skips to 408. Only the numbers declared here are read, and an
    ''' element for any other column number does not map to a property.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec408() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec408Field
        End Get
        Set
            Me.sloupec408Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec409() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec409Field
        End Get
        Set
            Me.sloupec409Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec410() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec410Field
        End Get
        Set
            Me.sloupec410Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec411() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec411Field
        End Get
        Set
            Me.sloupec411Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec412() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec412Field
        End Get
        Set
            Me.sloupec412Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec413() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec413Field
        End Get
        Set
            Me.sloupec413Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec419() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec419Field
        End Get
        Set
            Me.sloupec419Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Declared between Sloupec419 and Sloupec420, so it is serialized there rather than in numeric
    ''' position.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec433() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec433Field
        End Get
        Set
            Me.sloupec433Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec420() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec420Field
        End Get
        Set
            Me.sloupec420Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec451() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec451Field
        End Get
        Set
            Me.sloupec451Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec458() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec458Field
        End Get
        Set
            Me.sloupec458Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec459() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec459Field
        End Get
        Set
            Me.sloupec459Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec460() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec460Field
        End Get
        Set
            Me.sloupec460Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec461() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec461Field
        End Get
        Set
            Me.sloupec461Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec467() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec467Field
        End Get
        Set
            Me.sloupec467Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Comes after Sloupec467 in both declaration and output order.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec463() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec463Field
        End Get
        Set
            Me.sloupec463Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec469() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec469Field
        End Get
        Set
            Me.sloupec469Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec483() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec483Field
        End Get
        Set
            Me.sloupec483Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Sloupec470 is the last element of part 4 and follows Sloupec483.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec470() As Cast4RadekPlnyTypeRadek()
        Get
            Return Me.sloupec470Field
        End Get
        Set
            ' Stores the caller's array without copying; like every column here, it may be left as
            ' Nothing to omit the column entirely.
            Me.sloupec470Field = value
        End Set
    End Property
End Class
End Namespace
