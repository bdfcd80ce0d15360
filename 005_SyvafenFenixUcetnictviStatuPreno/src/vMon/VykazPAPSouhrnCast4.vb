' Maps one summary section of a report to and from XML through XmlSerializer, with no logic of its
' own. VykazPAPSouhrnCast4 holds one array per column, and each array is written as a wrapper
' element named after its property with one Radek child per entry. Each Radek is a
' Cast4RadekPlnyTypeRadek that pairs an item identifier with an amount. The serializer walks the
' public properties in declaration order, so the order of declarations here is the order of
' elements in the output. Cast4PolozkaCisloPlnaType adds no members, so its XML content comes
' entirely from IdentifikatorType.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' AnonymousType:=True binds this class to the inline content of its containing element instead
    ''' of to a type name. The namespace in the attribute must match the incoming document, or its
    ''' child elements will not bind to these properties and will be left unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class VykazPAPSouhrnCast4

        ''' <summary>
        ''' Every column field stays Nothing until it is set or until deserialization meets its
        ''' wrapper element. A wrapper that is present but has no Radek children gives an empty
        ''' array, not Nothing, so readers of these properties must handle both cases.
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

        ''' <summary>
        ''' The columns are declared 419, 433, 420 and not in numeric order. The serializer writes
        ''' elements in declaration order, so sorting these declarations would change the sequence
        ''' of elements in the written document.
        ''' </summary>
        Private sloupec419Field() As Cast4RadekPlnyTypeRadek

        Private sloupec433Field() As Cast4RadekPlnyTypeRadek

        Private sloupec420Field() As Cast4RadekPlnyTypeRadek

        Private sloupec451Field() As Cast4RadekPlnyTypeRadek

        Private sloupec458Field() As Cast4RadekPlnyTypeRadek

        Private sloupec459Field() As Cast4RadekPlnyTypeRadek

        Private sloupec460Field() As Cast4RadekPlnyTypeRadek

        Private sloupec461Field() As Cast4RadekPlnyTypeRadek

        ''' <summary>
        ''' 467 comes before 463 for the same reason: declaration position, not the number in the
        ''' name, sets where the wrapper element is written.
        ''' </summary>
        Private sloupec467Field() As Cast4RadekPlnyTypeRadek

        Private sloupec463Field() As Cast4RadekPlnyTypeRadek

        Private sloupec469Field() As Cast4RadekPlnyTypeRadek

        ''' <summary>
        ''' 483 is declared ahead of 470, so it is written before it; keep this order when editing.
        ''' </summary>
        Private sloupec483Field() As Cast4RadekPlnyTypeRadek

        Private sloupec470Field() As Cast4RadekPlnyTypeRadek

        ''' <summary>
        ''' XmlArrayItem names every entry element Radek. IsNullable:=False means no xsi:nil
        ''' placeholder is produced for a Nothing entry. When the whole array is Nothing, the
        ''' Sloupec402 wrapper is left out of the output entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec402() As Cast4RadekPlnyTypeRadek()
            Get
                ' Returns the stored array itself, not a copy. Changes made to its elements
                ' through the returned reference alter what is serialized later.
                Return Me.sloupec402Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                ' Keeps the caller's array reference as it is. Editing that array after assignment
                ' also changes this object's content.
                Me.sloupec402Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec403() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec403Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec403Field = value
            End Set
        End Property

        ''' <summary>
        ''' Every Sloupec property follows the same pattern, and only the wrapper element name
        ''' differs, taken from the property name. Adding a column means a new field plus a property
        ''' with the same XmlArrayItem attribute, placed where its element should appear in the
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec404() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec404Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec404Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec405() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec405Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec405Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec408() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec408Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec408Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec409() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec409Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec409Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec410() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec410Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec410Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec411() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec411Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec411Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec412() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec412Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec412Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec413() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec413Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec413Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec419() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec419Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec419Field = value
            End Set
        End Property

        ''' <summary>
        ''' Sloupec433 sits between 419 and 420 in this list, matching the field order above. Moving
        ''' it here without moving its field does not matter to the serializer, which follows the
        ''' property order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec433() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec433Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec433Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec420() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec420Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec420Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec451() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec451Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec451Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec458() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec458Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec458Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec459() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec459Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec459Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec460() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec460Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec460Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec461() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec461Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec461Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec467() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec467Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec467Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec463() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec463Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec463Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec469() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec469Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec469Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec483() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec483Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec483Field = value
            End Set
        End Property

        ''' <summary>
        ''' Declared last, so its wrapper is the final child written for this section.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec470() As Cast4RadekPlnyTypeRadek()
            Get
                Return Me.sloupec470Field
            End Get
            Set(value As Cast4RadekPlnyTypeRadek())
                Me.sloupec470Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Also an anonymous type, bound to the content of each Radek element. Its two members are
    ''' written in the order declared: PolozkaCislo, then Castka.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast4RadekPlnyTypeRadek

        ''' <summary>
        ''' Serialized as a child element named PolozkaCislo. When the field is Nothing, the element
        ''' is omitted instead of being written empty.
        ''' </summary>
        Private polozkaCisloField As Cast4PolozkaCisloPlnaType

        ''' <summary>
        ''' The XML form of the amount is defined by FinancniCastkaType; this row only holds the
        ''' reference. A Nothing value leaves out the Castka element.
        ''' </summary>
        Private castkaField As FinancniCastkaType

        Public Property PolozkaCislo() As Cast4PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Cast4PolozkaCisloPlnaType)
                Me.polozkaCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain pass-through property. Assigning shares the FinancniCastkaType instance with the
        ''' caller, so later changes to that instance show up here.
        ''' </summary>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set(value As FinancniCastkaType)
                Me.castkaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Declared as a named type, unlike the two row classes, which are anonymous. The empty body
    ''' means any change to IdentifikatorType changes the serialized form of every item number in
    ''' this section.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast4PolozkaCisloPlnaType
        Inherits IdentifikatorType

    End Class
End Namespace
