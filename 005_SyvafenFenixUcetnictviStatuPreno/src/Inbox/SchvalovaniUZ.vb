' Maps the SchvalovaniUZ XML document for XmlSerializer as a tree: the root holds VykazHlavicka
' and one Vykaz, and Vykaz holds four typed members plus three nested blocks. Schvalovatel has an
' organ and repeated Jmeno names, ZaznamyUcetni has an Identifikace text and repeated binary
' ZaznamUcetni entries, and JednotkaUcetniVyjadreni has a Popis and one binary Dokument. No class
' here declares a constructor, so the nested objects and arrays start as Nothing and are left out
' of the XML. A caller builds the tree top-down, creating each parent before setting its children.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox
    ''' <summary>
    ''' Anonymous type in the SchvalovaniUZ namespace. Unlike the Soupis roots it has no
    ''' constructor, so VykazHlavicka starts as Nothing and must be created by the caller.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Public Class SchvalovaniUZ

        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' A single Vykaz rather than an array, so each SchvalovaniUZ document carries at most one
        ''' report body.
        ''' </summary>
        Private vykazField As SchvalovaniUZVykaz

        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        Public Property Vykaz() As SchvalovaniUZVykaz
            Get
                Return Me.vykazField
            End Get
            Set
                Me.vykazField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The three nested block members start as Nothing; a block left Nothing is omitted when
    ''' written, and one absent from input stays Nothing when read.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Public Class SchvalovaniUZVykaz

        Private zaverkaUcetniMimoradnaField As ZaverkaUcetniMimoradnaType

        Private rozhodnutiDatumField As DatumType

        Private schvalovatelField As SchvalovaniUZVykazSchvalovatel

        Private rozhodnutiField As RozhodnutiType

        ''' <summary>
        ''' One of three places that use BinarniDataType, alongside the ZaznamUcetni entries and
        ''' Dokument; this one is a single value, not a list.
        ''' </summary>
        Private neschvaleniZapisField As BinarniDataType

        Private zaznamyUcetniField As SchvalovaniUZVykazZaznamyUcetni

        Private jednotkaUcetniVyjadreniField As SchvalovaniUZVykazJednotkaUcetniVyjadreni

        Public Property ZaverkaUcetniMimoradna() As ZaverkaUcetniMimoradnaType
            Get
                Return Me.zaverkaUcetniMimoradnaField
            End Get
            Set
                Me.zaverkaUcetniMimoradnaField = value
            End Set
        End Property

        Public Property RozhodnutiDatum() As DatumType
            Get
                Return Me.rozhodnutiDatumField
            End Get
            Set
                Me.rozhodnutiDatumField = value
            End Set
        End Property

        ''' <summary>
        ''' On a new Vykaz this returns Nothing, so Vykaz.Schvalovatel.Jmeno throws
        ''' NullReferenceException until a SchvalovaniUZVykazSchvalovatel is assigned; the same
        ''' holds for ZaznamyUcetni and JednotkaUcetniVyjadreni.
        ''' </summary>
        Public Property Schvalovatel() As SchvalovaniUZVykazSchvalovatel
            Get
                Return Me.schvalovatelField
            End Get
            Set
                Me.schvalovatelField = value
            End Set
        End Property

        Public Property Rozhodnuti() As RozhodnutiType
            Get
                Return Me.rozhodnutiField
            End Get
            Set
                Me.rozhodnutiField = value
            End Set
        End Property

        Public Property NeschvaleniZapis() As BinarniDataType
            Get
                Return Me.neschvaleniZapisField
            End Get
            Set
                Me.neschvaleniZapisField = value
            End Set
        End Property

        Public Property ZaznamyUcetni() As SchvalovaniUZVykazZaznamyUcetni
            Get
                Return Me.zaznamyUcetniField
            End Get
            Set
                Me.zaznamyUcetniField = value
            End Set
        End Property

        Public Property JednotkaUcetniVyjadreni() As SchvalovaniUZVykazJednotkaUcetniVyjadreni
            Get
                Return Me.jednotkaUcetniVyjadreniField
            End Get
            Set
                Me.jednotkaUcetniVyjadreniField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups SchvalovatelOrgan with the list of Jmeno names under one Schvalovatel element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Public Class SchvalovaniUZVykazSchvalovatel

        Private schvalovatelOrganField As SchvalovatelOrganType

        ''' <summary>
        ''' Nothing until assigned; add names by assigning a new array, since the class has no add
        ''' method.
        ''' </summary>
        Private jmenoField() As SchvalovatelJmenoType

        Public Property SchvalovatelOrgan() As SchvalovatelOrganType
            Get
                Return Me.schvalovatelOrganField
            End Get
            Set
                Me.schvalovatelOrganField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes its own Jmeno element inside Schvalovatel, with no wrapper, so
        ''' an array of three names writes three sibling Jmeno elements. Nothing or an empty array
        ''' writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Jmeno")>  _
        Public Property Jmeno() As SchvalovatelJmenoType()
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Public Class SchvalovaniUZVykazZaznamyUcetni

        Private identifikaceField As TextType

        ''' <summary>
        ''' Holds several binary entries, whereas NeschvaleniZapis and Dokument each hold one.
        ''' </summary>
        Private zaznamUcetniField() As BinarniDataType

        Public Property Identifikace() As TextType
            Get
                Return Me.identifikaceField
            End Get
            Set
                Me.identifikaceField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as repeated ZaznamUcetni elements with no wrapper; reading XML with two such
        ''' elements yields a two-entry array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ZaznamUcetni")>  _
        Public Property ZaznamUcetni() As BinarniDataType()
            Get
                Return Me.zaznamUcetniField
            End Get
            Set
                Me.zaznamUcetniField = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")>  _
    Public Class SchvalovaniUZVykazJednotkaUcetniVyjadreni

        ''' <summary>
        ''' Popis and Dokument are independent; either may be left Nothing, which drops its element.
        ''' </summary>
        Private popisField As TextType

        Private dokumentField As BinarniDataType

        Public Property Popis() As TextType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property

        Public Property Dokument() As BinarniDataType
            Get
                Return Me.dokumentField
            End Get
            Set
                Me.dokumentField = value
            End Set
        End Property
    End Class
End Namespace
