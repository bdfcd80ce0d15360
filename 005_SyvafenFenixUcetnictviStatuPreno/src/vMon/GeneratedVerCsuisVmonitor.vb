' Defines the data classes that XmlSerializer uses to read and write monitoring messages: requests
' and replies about control status, lists of statements and lists of responsible persons. Each
' class maps to one XML schema type through its XmlType attribute, and each property is a plain
' wrapper over a private field with no logic, so all XML behaviour comes from the attributes.
' Reply classes hold arrays of row classes, and request classes hold one or two identifying
' values. DatumType is the root of a date hierarchy and KodType is the base of many code types.
' Both carry XmlInclude lists so that the serializer accepts subclass instances where the base
' type is declared.
Option Explicit On
Option Strict On

Imports System.Xml.Serialization

Namespace vMon

  ''' <summary>
  ''' Carries one control date, one description and any number of VazbaKontrolni entries. Members
  ''' with no namespace of their own, such as KontrolaDatum and VazbaKontrolni, are written in this
  ''' class's XmlType namespace. Popis overrides it.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class StavKRKOdpovedType

    ''' <summary>
    ''' Starts as Nothing, and a Nothing reference makes the serializer omit the element, so an
    ''' unset date simply does not appear in the XML.
    ''' </summary>
    Private kontrolaDatumField As DatumXMLOmezenyRozsahType

    Private popisField As TextType

    ''' <summary>
    ''' A Nothing array and an empty array both produce no VazbaKontrolni elements. On reading, the
    ''' serializer builds a new array from however many elements it finds.
    ''' </summary>
    Private vazbaKontrolniField() As VazbaKontrolniType

    ''' <summary>
    ''' Declared as DatumXMLOmezenyRozsahType, but because of that class's XmlInclude list a
    ''' DatumVykazType or DatumSestaveniType instance may be assigned here. The serializer then
    ''' marks the element with xsi:type.
    ''' </summary>
    Public Property KontrolaDatum() As DatumXMLOmezenyRozsahType
      Get
        Return Me.kontrolaDatumField
      End Get
      Set(ByVal value As DatumXMLOmezenyRozsahType)
        Me.kontrolaDatumField = value
      End Set
    End Property

    ''' <summary>
    ''' Writes Popis in a different namespace from the class itself. A reader that expects Popis in
    ''' the class namespace would not match it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property Popis() As TextType
      Get
        Return Me.popisField
      End Get
      Set(ByVal value As TextType)
        Me.popisField = value
      End Set
    End Property

    ''' <summary>
    ''' Naming the element on an array property makes each item a direct sibling element called
    ''' VazbaKontrolni, with no wrapping array element around them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("VazbaKontrolni")> _
    Public Property VazbaKontrolni() As VazbaKontrolniType()
      Get
        Return Me.vazbaKontrolniField
      End Get
      Set(ByVal value() As VazbaKontrolniType)
        Me.vazbaKontrolniField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Adds no members and only fixes its own XML type name and namespace. The two XmlInclude entries
  ''' let the serializer accept those subclasses wherever this type is declared, for example in
  ''' KontrolaDatum.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1"), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumVykazType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumSestaveniType))> _
  Public Class DatumXMLOmezenyRozsahType
    Inherits DatumXMLType

  End Class

  ''' <summary>
  ''' Middle level of the date chain DatumType, then DatumXMLType, then DatumXMLOmezenyRozsahType.
  ''' It repeats the include entries for every descendant below it so that members typed as this
  ''' class can carry any of them.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1"), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumXMLOmezenyRozsahType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumVykazType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumSestaveniType))> _
  Public Class DatumXMLType
    Inherits DatumType

  End Class

  ''' <summary>
  ''' Root of all date types in this namespace. The include list names every subclass, including
  ''' those reached through DatumXMLType and DatumType1, because the serializer only handles derived
  ''' instances it was told about. A subclass missing from this list fails when written through a
  ''' DatumType-typed member such as PlatnostOd.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumXMLType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumXMLOmezenyRozsahType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumVykazType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumSestaveniType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumType1)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumPlatnostiType))> _
  Public Class DatumType

    ''' <summary>
    ''' A String attribute, so Nothing leaves the objektID attribute off the element altogether.
    ''' </summary>
    Private objektIDField As String

    ''' <summary>
    ''' Collects attributes that match no other member when reading, and writes them back out when
    ''' serializing, so unknown attributes survive a read-then-write round trip.
    ''' </summary>
    Private anyAttrField() As System.Xml.XmlAttribute

    ''' <summary>
    ''' Date is a value type, so this field can never be Nothing. An unset instance still writes
    ''' Date.MinValue as its text.
    ''' </summary>
    Private valueField As Date

    ''' <summary>
    ''' The attribute name matches the property name as written, including the lower-case first
    ''' letter, because no name is given in the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property objektID() As String
      Get
        Return Me.objektIDField
      End Get
      Set(ByVal value As String)
        Me.objektIDField = value
      End Set
    End Property

    ''' <summary>
    ''' Without this array, attributes not declared in the class would be dropped silently on
    ''' reading.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
      Get
        Return Me.anyAttrField
      End Get
      Set(ByVal value() As System.Xml.XmlAttribute)
        Me.anyAttrField = value
      End Set
    End Property

    ''' <summary>
    ''' The date becomes the element's text content in xs:date form, so only year, month and day are
    ''' written. A value that carries a time of day reads back with the time at midnight.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="date")> _
    Public Property Value() As Date
      Get
        Return Me.valueField
      End Get
      Set(ByVal value As Date)
        Me.valueField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' The CLR class needs a different name from DatumType, but TypeName keeps the XML type name
  ''' DatumType, placed in a separate namespace. The two XML types are therefore told apart by
  ''' namespace only. Its own include list lets DokladDatumType and DatumPlatnostiType pass through
  ''' members declared as this class.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumPlatnostiType))> _
  Public Class DatumType1
    Inherits DatumType

  End Class

  ''' <summary>
  ''' Two values identify what is asked for: the subject IC and the statement date. Each is written
  ''' in its own namespace set by its XmlElement attribute rather than in this class's namespace.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class StavKRKPozadavekType

    Private icField As SubjektICOType

    ''' <summary>
    ''' Typed as DatumVykazType rather than a base date type, so only that type or its subclasses
    ''' can be assigned here.
    ''' </summary>
    Private datumVykazField As DatumVykazType

    ''' <summary>
    ''' Leaving IC as Nothing omits the element from the request entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property IC() As SubjektICOType
      Get
        Return Me.icField
      End Get
      Set(ByVal value As SubjektICOType)
        Me.icField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
    Public Property DatumVykaz() As DatumVykazType
      Get
        Return Me.datumVykazField
      End Get
      Set(ByVal value As DatumVykazType)
        Me.datumVykazField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Holds only the repeated KRKPrehled rows. No rows gives an element with no children, and the
  ''' property reads back as Nothing rather than as an empty array.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class StavKRKPrehledOdpovedType

    Private kRKPrehledField() As KRKPrehledType

    ''' <summary>
    ''' Each row is written as a sibling KRKPrehled element with no wrapper element, the same layout
    ''' as VazbaKontrolni.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("KRKPrehled")> _
    Public Property KRKPrehled() As KRKPrehledType()
      Get
        Return Me.kRKPrehledField
      End Get
      Set(ByVal value() As KRKPrehledType)
        Me.kRKPrehledField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' One overview row: subject IC, unit name, control date and control status. IC and
  ''' UcetniJednotkaNazev use a different namespace, and KontrolaDatum and KontrolaStav fall back to
  ''' this class's namespace.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class KRKPrehledType

    Private icField As SubjektICOType

    Private ucetniJednotkaNazevField As TextType

    Private kontrolaDatumField As DatumXMLOmezenyRozsahType

    Private kontrolaStavField As StavKRKType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property IC() As SubjektICOType
      Get
        Return Me.icField
      End Get
      Set(ByVal value As SubjektICOType)
        Me.icField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property UcetniJednotkaNazev() As TextType
      Get
        Return Me.ucetniJednotkaNazevField
      End Get
      Set(ByVal value As TextType)
        Me.ucetniJednotkaNazevField = value
      End Set
    End Property

    ''' <summary>
    ''' Follows the same namespace rule and the same subclass rule as KontrolaDatum on
    ''' StavKRKOdpovedType, so both classes carry the control date in the same XML form.
    ''' </summary>
    Public Property KontrolaDatum() As DatumXMLOmezenyRozsahType
      Get
        Return Me.kontrolaDatumField
      End Get
      Set(ByVal value As DatumXMLOmezenyRozsahType)
        Me.kontrolaDatumField = value
      End Set
    End Property

    Public Property KontrolaStav() As StavKRKType
      Get
        Return Me.kontrolaStavField
      End Get
      Set(ByVal value As StavKRKType)
        Me.kontrolaStavField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Carries only a statement date with no IC, unlike StavKRKPozadavekType, which pairs the date
  ''' with one subject.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class StavKRKPrehledPozadavekType

    Private datumVykazField As DatumVykazType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
    Public Property DatumVykaz() As DatumVykazType
      Get
        Return Me.datumVykazField
      End Get
      Set(ByVal value As DatumVykazType)
        Me.datumVykazField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Holds one message identifier, written in a namespace that is neither this class's namespace
  ''' nor the one used for IC elsewhere.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class StavZpracovaniPozadavekType

    Private zpravaIdField As MessageIdType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> _
    Public Property ZpravaId() As MessageIdType
      Get
        Return Me.zpravaIdField
      End Get
      Set(ByVal value As MessageIdType)
        Me.zpravaIdField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' A list of Radek rows whose element type is SeznamZOOdpovedTypeRadek. The rows appear as
  ''' repeated Radek elements directly under this element.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class SeznamZOOdpovedType

    Private radekField() As SeznamZOOdpovedTypeRadek

    <System.Xml.Serialization.XmlElementAttribute("Radek")> _
    Public Property Radek() As SeznamZOOdpovedTypeRadek()
      Get
        Return Me.radekField
      End Get
      Set(ByVal value() As SeznamZOOdpovedTypeRadek)
        Me.radekField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' AnonymousType means the XML type has no name of its own and is defined inline under the Radek
  ''' element. It therefore cannot be targeted by xsi:type or reused by other elements.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class SeznamZOOdpovedTypeRadek

    ''' <summary>
    ''' The first three members take a different namespace through XmlElement. Poznamka, PlatnostOd
    ''' and PlatnostDo below have no such attribute and are written in this class's namespace.
    ''' </summary>
    Private zodpovednaOsobaField As PersonIdType

    Private zodpovednaOsobaTypField As ZodpovednaOsobaTypType

    Private zodpovednaOsobaJmenoField As TextType

    Private poznamkaField As TextType

    ''' <summary>
    ''' Declared as the root DatumType, so any date subclass from its include list may be assigned.
    ''' A subclass instance is written with an xsi:type marker.
    ''' </summary>
    Private platnostOdField As DatumType

    ''' <summary>
    ''' Starts as Nothing, and the element is then left out, which is how a row with no end of
    ''' validity is written.
    ''' </summary>
    Private platnostDoField As DatumType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property ZodpovednaOsoba() As PersonIdType
      Get
        Return Me.zodpovednaOsobaField
      End Get
      Set(ByVal value As PersonIdType)
        Me.zodpovednaOsobaField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property ZodpovednaOsobaTyp() As ZodpovednaOsobaTypType
      Get
        Return Me.zodpovednaOsobaTypField
      End Get
      Set(ByVal value As ZodpovednaOsobaTypType)
        Me.zodpovednaOsobaTypField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property ZodpovednaOsobaJmeno() As TextType
      Get
        Return Me.zodpovednaOsobaJmenoField
      End Get
      Set(ByVal value As TextType)
        Me.zodpovednaOsobaJmenoField = value
      End Set
    End Property

    ''' <summary>
    ''' No XmlElement attribute is given here, so the element name is the property name and its
    ''' namespace is the class's own.
    ''' </summary>
    Public Property Poznamka() As TextType
      Get
        Return Me.poznamkaField
      End Get
      Set(ByVal value As TextType)
        Me.poznamkaField = value
      End Set
    End Property

    Public Property PlatnostOd() As DatumType
      Get
        Return Me.platnostOdField
      End Get
      Set(ByVal value As DatumType)
        Me.platnostOdField = value
      End Set
    End Property

    Public Property PlatnostDo() As DatumType
      Get
        Return Me.platnostDoField
      End Get
      Set(ByVal value As DatumType)
        Me.platnostDoField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Asks by subject IC alone, written in a different namespace from the class.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class SeznamZOPozadavekType

    Private icField As SubjektICOType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property IC() As SubjektICOType
      Get
        Return Me.icField
      End Get
      Set(ByVal value As SubjektICOType)
        Me.icField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Statement list reply with the same layout as SeznamZOOdpovedType: repeated Radek elements with
  ''' no wrapper.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class SeznamVykazuOdpovedType

    Private radekField() As SeznamVykazuOdpovedTypeRadek

    <System.Xml.Serialization.XmlElementAttribute("Radek")> _
    Public Property Radek() As SeznamVykazuOdpovedTypeRadek()
      Get
        Return Me.radekField
      End Get
      Set(ByVal value() As SeznamVykazuOdpovedTypeRadek)
        Me.radekField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Anonymous row type for one received statement. It carries message and transaction identifiers,
  ''' message type, subject, responsible person, time received and two status values.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")> _
  Public Class SeznamVykazuOdpovedTypeRadek

    ''' <summary>
    ''' ZpravaId and TransactionId share the CLR type MessageIdType, but their XmlElement attributes
    ''' put them in two different namespaces, so the same value type appears under different
    ''' qualified names.
    ''' </summary>
    Private zpravaIdField As MessageIdType

    Private transactionIdField As MessageIdType

    Private typDatoveZpravyField As TypDatoveZpravyType

    Private icField As SubjektICOType

    Private ucetniJednotkaNazevField As TextType

    Private zodpovednaOsobaField As PersonIdType

    Private vykazDatumPrijetiField As DatumCasType

    Private vykazStavField As StavJednoduchyType

    Private stavIdField As StavIdType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> _
    Public Property ZpravaId() As MessageIdType
      Get
        Return Me.zpravaIdField
      End Get
      Set(ByVal value As MessageIdType)
        Me.zpravaIdField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property TransactionId() As MessageIdType
      Get
        Return Me.transactionIdField
      End Get
      Set(ByVal value As MessageIdType)
        Me.transactionIdField = value
      End Set
    End Property

    ''' <summary>
    ''' TypDatoveZpravyType appears in KodType's include list, so this element is written as a code
    ''' with the KodType attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property TypDatoveZpravy() As TypDatoveZpravyType
      Get
        Return Me.typDatoveZpravyField
      End Get
      Set(ByVal value As TypDatoveZpravyType)
        Me.typDatoveZpravyField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property IC() As SubjektICOType
      Get
        Return Me.icField
      End Get
      Set(ByVal value As SubjektICOType)
        Me.icField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property UcetniJednotkaNazev() As TextType
      Get
        Return Me.ucetniJednotkaNazevField
      End Get
      Set(ByVal value As TextType)
        Me.ucetniJednotkaNazevField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")> _
    Public Property ZodpovednaOsoba() As PersonIdType
      Get
        Return Me.zodpovednaOsobaField
      End Get
      Set(ByVal value As PersonIdType)
        Me.zodpovednaOsobaField = value
      End Set
    End Property

    ''' <summary>
    ''' VykazDatumPrijeti, VykazStav and StavId carry no XmlElement attribute and are written in
    ''' this class's namespace, unlike the members above them.
    ''' </summary>
    Public Property VykazDatumPrijeti() As DatumCasType
      Get
        Return Me.vykazDatumPrijetiField
      End Get
      Set(ByVal value As DatumCasType)
        Me.vykazDatumPrijetiField = value
      End Set
    End Property

    Public Property VykazStav() As StavJednoduchyType
      Get
        Return Me.vykazStavField
      End Get
      Set(ByVal value As StavJednoduchyType)
        Me.vykazStavField = value
      End Set
    End Property

    Public Property StavId() As StavIdType
      Get
        Return Me.stavIdField
      End Get
      Set(ByVal value As StavIdType)
        Me.stavIdField = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Base for a large set of code types, each listed in XmlInclude so that a KodType-typed member
  ''' can hold any of them. A new code subclass has to be added to this list before the serializer
  ''' will write it through a KodType member.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(NutsAgregaceType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(EkonomickaCinnostNACEKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ProdukceCPAKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizacePlatceDPHIndikatorType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(NeziskovaInstituceSluzbaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(VladniInstituceFunkceKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(InstitucionalniSektorKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(EkonomickaCinnostKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ProdukceKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(FinancniUradKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektKategorieKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektUradRegistraceKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektPravniFormaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(RozhodnutiType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SchvalovatelOrganType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObvodPrahaStatistickyNutsKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecPoverenyUradNazevZkracenyType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecPoverenyUradStatistickyKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(StatKodOmezenyType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecRozsirenaPusobnostNazevZkracenyType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecRozsirenaPusobnostStatistickyKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecRozsirenaPusobnostKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecPoverenyUradKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObvodPrahaPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(SpravniObvodPrahaPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OkresNutsKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(KrajNutsKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OblastNutsKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(MestskaCastPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(CastObcePredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(KrajPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OblastPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObjektAdresaPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObjektPredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(UlicePredavaciKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(MestskaCastKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(KatastrKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ZakladniSidelniJednotkaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(CastObceKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(ObecKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OkresKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(PozemekBonitaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(PSCType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(StatKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaSpotrebaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(VzdelaniJednoduchyKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(PracovniPomerDruhKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaZamestnaniPostaveniKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(JazykKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaDiagnozaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaZamestnaniKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(VzdelaniKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(JedinecnyIdentifikatorType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(MernaJednotkaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(MenaKodType)), _
   System.Xml.Serialization.XmlIncludeAttribute(GetType(TypDatoveZpravyType))> _
  Public Class KodType

    ''' <summary>
    ''' The three codelist fields become token attributes. Each is omitted when Nothing.
    ''' </summary>
    Private ciselnikIDField As String

    Private ciselnikSpravceIDField As String

    Private ciselnikVerzeIDField As String

    ''' <summary>
    ''' Written as a plain attribute with no DataType, unlike the token attributes around it.
    ''' </summary>
    Private kodJmenoField As String

    ''' <summary>
    ''' An enum field is never Nothing, so the serializer needs jazykKodFieldSpecified to decide
    ''' whether the jazykKod attribute is written at all.
    ''' </summary>
    Private jazykKodField As EjazykType

    ''' <summary>
    ''' False by default, so jazykKod is left out of the XML until a caller sets jazykKodSpecified
    ''' to True. Setting only jazykKod has no effect on the output.
    ''' </summary>
    Private jazykKodFieldSpecified As Boolean

    Private objektIDField As String

    Private anyAttrField() As System.Xml.XmlAttribute

    Private valueField As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property ciselnikID() As String
      Get
        Return Me.ciselnikIDField
      End Get
      Set(ByVal value As String)
        Me.ciselnikIDField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property ciselnikSpravceID() As String
      Get
        Return Me.ciselnikSpravceIDField
      End Get
      Set(ByVal value As String)
        Me.ciselnikSpravceIDField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property ciselnikVerzeID() As String
      Get
        Return Me.ciselnikVerzeIDField
      End Get
      Set(ByVal value As String)
        Me.ciselnikVerzeIDField = value
      End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property kodJmeno() As String
      Get
        Return Me.kodJmenoField
      End Get
      Set(ByVal value As String)
        Me.kodJmenoField = value
      End Set
    End Property

    ''' <summary>
    ''' Read from the jazykKod attribute when present. The serializer then also sets
    ''' jazykKodSpecified to True, so a caller can tell a missing attribute from an enum default.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property jazykKod() As EjazykType
      Get
        Return Me.jazykKodField
      End Get
      Set(ByVal value As EjazykType)
        Me.jazykKodField = value
      End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML. The serializer finds it by the name pattern member
    ''' name plus Specified and uses it to control jazykKod.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property jazykKodSpecified() As Boolean
      Get
        Return Me.jazykKodFieldSpecified
      End Get
      Set(ByVal value As Boolean)
        Me.jazykKodFieldSpecified = value
      End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")> _
    Public Property objektID() As String
      Get
        Return Me.objektIDField
      End Get
      Set(ByVal value As String)
        Me.objektIDField = value
      End Set
    End Property

    ''' <summary>
    ''' Keeps attributes that are not declared in this class, in the same way DatumType.AnyAttr
    ''' does, so they survive a read followed by a write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttributeAttribute()> _
    Public Property AnyAttr() As System.Xml.XmlAttribute()
      Get
        Return Me.anyAttrField
      End Get
      Set(ByVal value() As System.Xml.XmlAttribute)
        Me.anyAttrField = value
      End Set
    End Property

    ''' <summary>
    ''' The code itself is the element's text content, while the codelist details travel as
    ''' attributes. A Nothing value gives an element with attributes and no text.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="token")> _
    Public Property Value() As String
      Get
        Return Me.valueField
      End Get
      Set(ByVal value As String)
        Me.valueField = value
      End Set
    End Property

  End Class

End Namespace
