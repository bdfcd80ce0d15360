' Binds another summary section of the same report for XmlSerializer. VykazPAPSouhrnCast6 keeps
' one array of Cast6RadekPlnyTypeRadek per column, and each array becomes a wrapper element named
' after the property with Radek children. Each row holds a Cast6PolozkaCisloPlnaType identifier
' and an amount. These rows share their shape with the other section's rows but not their types,
' so rows cannot be moved between sections without converting the identifier. Elements are written
' in the order the properties are declared.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' The anonymous type ties this class to the inline content of the section element. The
    ''' namespace must equal the one used by the incoming document, or the columns will stay unset
    ''' after reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class VykazPAPSouhrnCast6

        ''' <summary>
        ''' A column absent from the input leaves its field Nothing. A present but empty wrapper
        ''' yields a zero-length array, so code that sums or iterates rows should check for both.
        ''' </summary>
        Private sloupec601Field() As Cast6RadekPlnyTypeRadek

        Private sloupec606Field() As Cast6RadekPlnyTypeRadek

        Private sloupec608Field() As Cast6RadekPlnyTypeRadek

        Private sloupec609Field() As Cast6RadekPlnyTypeRadek

        Private sloupec613Field() As Cast6RadekPlnyTypeRadek

        Private sloupec614Field() As Cast6RadekPlnyTypeRadek

        ''' <summary>
        ''' 619, 633 and 620 are deliberately out of numeric order. Output follows declaration
        ''' order, so renumbering or sorting these fields and properties would reorder the written
        ''' elements.
        ''' </summary>
        Private sloupec619Field() As Cast6RadekPlnyTypeRadek

        Private sloupec633Field() As Cast6RadekPlnyTypeRadek

        Private sloupec620Field() As Cast6RadekPlnyTypeRadek

        Private sloupec651Field() As Cast6RadekPlnyTypeRadek

        Private sloupec656Field() As Cast6RadekPlnyTypeRadek

        Private sloupec658Field() As Cast6RadekPlnyTypeRadek

        Private sloupec659Field() As Cast6RadekPlnyTypeRadek

        Private sloupec663Field() As Cast6RadekPlnyTypeRadek

        Private sloupec664Field() As Cast6RadekPlnyTypeRadek

        Private sloupec665Field() As Cast6RadekPlnyTypeRadek

        Private sloupec666Field() As Cast6RadekPlnyTypeRadek

        Private sloupec667Field() As Cast6RadekPlnyTypeRadek

        ''' <summary>
        ''' 669, 683 and 670 follow the same non-numeric sequence. Keep new columns at the position
        ''' where their element belongs in the output, not at their numeric place.
        ''' </summary>
        Private sloupec669Field() As Cast6RadekPlnyTypeRadek

        Private sloupec683Field() As Cast6RadekPlnyTypeRadek

        Private sloupec670Field() As Cast6RadekPlnyTypeRadek

        ''' <summary>
        ''' Radek is the element name for each array entry. Because IsNullable is False, a Nothing
        ''' entry gets no nil marker, and a Nothing array drops the Sloupec601 wrapper completely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec601() As Cast6RadekPlnyTypeRadek()
            Get
                ' Hands out the live array, so callers that modify its elements modify this
                ' object.
                Return Me.sloupec601Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                ' Stores the reference without copying. Replacing the array swaps the whole
                ' column, while editing the passed array later still affects it.
                Me.sloupec601Field = value
            End Set
        End Property

        ''' <summary>
        ''' Each later column repeats this pattern exactly. A new column needs a field, a property
        ''' with the same XmlArrayItem attribute, and the right position in the list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec606() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec606Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec606Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec608() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec608Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec608Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec609() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec609Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec609Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec613() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec613Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec613Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec614() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec614Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec614Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec619() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec619Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec619Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec633() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec633Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec633Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec620() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec620Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec620Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec651() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec651Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec651Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec656() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec656Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec656Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec658() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec658Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec658Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec659() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec659Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec659Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec663() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec663Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec663Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec664() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec664Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec664Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec665() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec665Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec665Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec666() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec666Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec666Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec667() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec667Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec667Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec669() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec669Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec669Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec683() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec683Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec683Field = value
            End Set
        End Property

        ''' <summary>
        ''' Declared last, so Sloupec670 is the closing child element of this section.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec670() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec670Field
            End Get
            Set(value As Cast6RadekPlnyTypeRadek())
                Me.sloupec670Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The row content type is anonymous and matches each Radek element. PolozkaCislo is written
    ''' before Castka because of their declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast6RadekPlnyTypeRadek

        ''' <summary>
        ''' Typed as the section-specific identifier class. Assigning a plain IdentifikatorType
        ''' instance here will not compile.
        ''' </summary>
        Private polozkaCisloField As Cast6PolozkaCisloPlnaType

        ''' <summary>
        ''' Holds the amount. Its XML content comes from FinancniCastkaType, and Nothing omits the
        ''' Castka element.
        ''' </summary>
        Private castkaField As FinancniCastkaType

        Public Property PolozkaCislo() As Cast6PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Cast6PolozkaCisloPlnaType)
                Me.polozkaCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Passes the amount reference straight through without copying or checking it.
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
    ''' A named type with no members of its own. Its serialized content is exactly that of
    ''' IdentifikatorType, so base-class changes reach every item number in this section.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast6PolozkaCisloPlnaType
        Inherits IdentifikatorType

    End Class
End Namespace
