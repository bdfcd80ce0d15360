' Generated classes that XmlSerializer maps to and from elements in one schema namespace.
' CastNNakladyMzdoveType wraps exactly one of two alternatives, and its runtime type picks the XML
' element name. CastNNakladyMzdoveOSSType and CastNNakladyMzdoveUSCType each hold two repeated
' lists of row objects. Each row is a CastNPolozkaOSSType or CastNPolozkaUSCType with an item
' number and three FinancniCastkaType amounts. PolozkaMRadekType is a separate row shape with an
' item number and two amounts. None of the classes check their data; any rule about which values
' may appear comes from the schema, not from this code.
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' A choice container: the serializer reads or writes a single child element and decides what
    ''' it is by looking at Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastNNakladyMzdoveType
        ''' <summary>
        ''' Typed as Object so it can hold either alternative; it is Nothing until a caller or the
        ''' deserializer assigns one.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' The two XmlElementAttribute entries map runtime types to element names. Reading
        ''' OrganizacniSlozkaStatu yields a CastNNakladyMzdoveOSSType, and reading
        ''' UzemniSamospravnyCelek yields a CastNNakladyMzdoveUSCType. Writing goes the other way.
        ''' An object of any other type cannot be serialized here, so the serializer fails on it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OrganizacniSlozkaStatu", GetType(CastNNakladyMzdoveOSSType)), _
         System.Xml.Serialization.XmlElementAttribute("UzemniSamospravnyCelek", GetType(CastNNakladyMzdoveUSCType))> _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the rows for the OrganizacniSlozkaStatu alternative, split into an ObdobiBezne list
    ''' and an ObdobiMinule list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastNNakladyMzdoveOSSType

        ''' <summary>
        ''' A Nothing array writes no ObdobiBezne elements at all. An empty array writes none
        ''' either.
        ''' </summary>
        Private obdobiBezneField() As CastNPolozkaOSSType

        Private obdobiMinuleField() As CastNPolozkaOSSType

        ''' <summary>
        ''' XmlElementAttribute on an array, with no XmlArray wrapper, makes each row its own
        ''' sibling element named ObdobiBezne. Three rows therefore appear as three consecutive
        ''' ObdobiBezne elements with no enclosing list element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ObdobiBezne")> _
        Public Property ObdobiBezne() As CastNPolozkaOSSType()
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As CastNPolozkaOSSType())
                Me.obdobiBezneField = value
            End Set
        End Property

        ''' <summary>
        ''' Works the same way as ObdobiBezne: each CastNPolozkaOSSType row becomes one ObdobiMinule
        ''' element directly under the parent. The getter returns the stored array itself, so
        ''' changing its elements changes this object.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ObdobiMinule")> _
        Public Property ObdobiMinule() As CastNPolozkaOSSType()
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As CastNPolozkaOSSType())
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One row of the OrganizacniSlozkaStatu variant. With no attributes on its properties, each
    ''' property serializes as a child element named after the property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastNPolozkaOSSType

        ''' <summary>
        ''' The row's identifying number uses CastNOSSPolozkaCisloType; the USC row uses a different
        ''' number type, so the two row classes are not interchangeable.
        ''' </summary>
        Private polozkaCisloField As CastNOSSPolozkaCisloType

        ''' <summary>
        ''' Any of the three amount fields may be left as Nothing. If a value is required, that rule
        ''' lives in the schema and is not enforced by these setters.
        ''' </summary>
        Private mzdovyNakladField As FinancniCastkaType

        Private mzdovyNakladPodilPracovnikVPomeruField As FinancniCastkaType

        Private mzdovyNakladPodilPracovnikMimoPomerField As FinancniCastkaType

        Public Property PolozkaCislo() As CastNOSSPolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As CastNOSSPolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property MzdovyNaklad() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladField = value
            End Set
        End Property

        Public Property MzdovyNakladPodilPracovnikVPomeru() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladPodilPracovnikVPomeruField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladPodilPracovnikVPomeruField = value
            End Set
        End Property

        Public Property MzdovyNakladPodilPracovnikMimoPomer() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladPodilPracovnikMimoPomerField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladPodilPracovnikMimoPomerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Mirrors CastNNakladyMzdoveOSSType for the UzemniSamospravnyCelek alternative, but its lists
    ''' hold CastNPolozkaUSCType rows instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastNNakladyMzdoveUSCType

        ''' <summary>
        ''' Unwrapped repeated elements, as in the OSS variant: Nothing or an empty array emits
        ''' nothing.
        ''' </summary>
        Private obdobiBezneField() As CastNPolozkaUSCType

        Private obdobiMinuleField() As CastNPolozkaUSCType

        ''' <summary>
        ''' Each array entry is written as a separate ObdobiBezne element. On read, all consecutive
        ''' ObdobiBezne elements are gathered into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ObdobiBezne")> _
        Public Property ObdobiBezne() As CastNPolozkaUSCType()
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As CastNPolozkaUSCType())
                Me.obdobiBezneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ObdobiMinule")> _
        Public Property ObdobiMinule() As CastNPolozkaUSCType()
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As CastNPolozkaUSCType())
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same layout as CastNPolozkaOSSType; only the type of PolozkaCislo differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastNPolozkaUSCType

        ''' <summary>
        ''' Typed as CastNUSCPolozkaCisloType. Assigning an OSS item number here does not compile.
        ''' </summary>
        Private polozkaCisloField As CastNUSCPolozkaCisloType

        Private mzdovyNakladField As FinancniCastkaType

        Private mzdovyNakladPodilPracovnikVPomeruField As FinancniCastkaType

        Private mzdovyNakladPodilPracovnikMimoPomerField As FinancniCastkaType

        Public Property PolozkaCislo() As CastNUSCPolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As CastNUSCPolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property MzdovyNaklad() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladField = value
            End Set
        End Property

        Public Property MzdovyNakladPodilPracovnikVPomeru() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladPodilPracovnikVPomeruField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladPodilPracovnikVPomeruField = value
            End Set
        End Property

        Public Property MzdovyNakladPodilPracovnikMimoPomer() As FinancniCastkaType
            Get
                Return Me.mzdovyNakladPodilPracovnikMimoPomerField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.mzdovyNakladPodilPracovnikMimoPomerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A row shape unrelated to the classes above. Here ObdobiBezne and ObdobiMinule are single
    ''' FinancniCastkaType values, not arrays of rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaMRadekType

        ''' <summary>
        ''' Row number of type PolozkaMPolozkaCisloType, serialized as a PolozkaCislo child element.
        ''' </summary>
        Private polozkaCisloField As PolozkaMPolozkaCisloType

        ''' <summary>
        ''' Unlike the same-named properties on the container classes, this holds one amount. Each
        ''' PolozkaMRadekType instance therefore emits at most one ObdobiBezne element and at most
        ''' one ObdobiMinule element.
        ''' </summary>
        Private obdobiBezneField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property PolozkaCislo() As PolozkaMPolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As PolozkaMPolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiBezneField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

End Namespace
