' Describes one report for XmlSerializer: a VykazHlavicka header, an OsobaOdpovednaJmeno text, a
' JednotkyUcetniPrehled block and two lists, each held in a private field behind a plain property.
' The XmlType attribute marks the type as anonymous, so the schema defines it inline under its
' element rather than as a named type. Setters accept Nothing, and the matching element is then
' left out on output.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class SeznamUJDKCS
        
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' TextType here is a different class from the TextType1 used by ZpravaChybaType.
        ''' </summary>
        Private osobaOdpovednaJmenoField As TextType
        
        Private jednotkyUcetniPrehledField As JednotkyUcetniPrehledType
        
        ''' <summary>
        ''' The XmlArrayItem attribute makes the array serialize as a SpoluvlastniciPrehled wrapper
        ''' element holding one Spoluvlastnik child per entry. Because IsNullable is false, a
        ''' Nothing entry is skipped instead of being written as xsi:nil, and a Nothing array leaves
        ''' out the wrapper.
        ''' </summary>
        Private spoluvlastniciPrehledField() As SpoluvlastnikType
        
        ''' <summary>
        ''' Same wrapper layout as the previous list, with DobrovolnySvazekObciClen as the child
        ''' element name. The two lists are independent and may differ in length.
        ''' </summary>
        Private dobrovolnySvazekObciClenovePrehledField() As DobrovolnySvazekObciClenType
        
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
        Public Property OsobaOdpovednaJmeno() As TextType
            Get
                Return Me.osobaOdpovednaJmenoField
            End Get
            Set
                Me.osobaOdpovednaJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkyUcetniPrehled() As JednotkyUcetniPrehledType
            Get
                Return Me.jednotkyUcetniPrehledField
            End Get
            Set
                Me.jednotkyUcetniPrehledField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable:=false)>  _
        Public Property SpoluvlastniciPrehled() As SpoluvlastnikType()
            Get
                Return Me.spoluvlastniciPrehledField
            End Get
            Set
                Me.spoluvlastniciPrehledField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("DobrovolnySvazekObciClen", IsNullable:=false)>  _
        Public Property DobrovolnySvazekObciClenovePrehled() As DobrovolnySvazekObciClenType()
            Get
                Return Me.dobrovolnySvazekObciClenovePrehledField
            End Get
            Set
                Me.dobrovolnySvazekObciClenovePrehledField = value
            End Set
        End Property
    End Class
    
End Namespace
