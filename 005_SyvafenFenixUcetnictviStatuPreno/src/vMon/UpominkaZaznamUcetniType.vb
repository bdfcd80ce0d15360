' Holds one record of an XML document in the urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1
' namespace as eight independently settable properties. UpominkaTypType gives the type property
' its own named schema type in the same namespace. XmlSerializer reads and writes the properties
' directly. Nothing checks that the three DatumOdeslani values are in order or that any member is
' present.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace vMon
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")>  _
Public Class UpominkaZaznamUcetni
    
    ''' <summary>
    ''' The three DatumOdeslani fields share DatumXMLOmezenyRozsahType, so swapping two of them
    ''' compiles without complaint. Only the property name tells them apart in the XML.
    ''' </summary>
    Private subjektICOField As SubjektICOType
    
    Private upominkaTypField As UpominkaTypType
    
    Private vykazTypField As DruhReportuType
    
    Private datumVykazField As DatumVykazType
    
    Private datumOdeslaniZmeskanyField As DatumXMLOmezenyRozsahType
    
    Private datumOdeslaniNovyField As DatumXMLOmezenyRozsahType
    
    Private datumOdeslaniUpominkyField As DatumXMLOmezenyRozsahType
    
    Private popisField As TextType
    
    '''<remarks/>
    Public Property SubjektICO() As SubjektICOType
        Get
            Return Me.subjektICOField
        End Get
        Set
            Me.subjektICOField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UpominkaTyp() As UpominkaTypType
        Get
            ' UpominkaTyp uses UpominkaTypType, which adds nothing to IdentifikatorType but is a
            ' distinct subclass. Under Option Strict a plain IdentifikatorType instance cannot be
            ' assigned here without a cast that would fail at run time.
            Return Me.upominkaTypField
        End Get
        Set
            Me.upominkaTypField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VykazTyp() As DruhReportuType
        Get
            Return Me.vykazTypField
        End Get
        Set
            Me.vykazTypField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumVykaz() As DatumVykazType
        Get
            Return Me.datumVykazField
        End Get
        Set
            Me.datumVykazField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumOdeslaniZmeskany() As DatumXMLOmezenyRozsahType
        Get
            Return Me.datumOdeslaniZmeskanyField
        End Get
        Set
            Me.datumOdeslaniZmeskanyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumOdeslaniNovy() As DatumXMLOmezenyRozsahType
        Get
            Return Me.datumOdeslaniNovyField
        End Get
        Set
            Me.datumOdeslaniNovyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DatumOdeslaniUpominky() As DatumXMLOmezenyRozsahType
        Get
            Return Me.datumOdeslaniUpominkyField
        End Get
        Set
            Me.datumOdeslaniUpominkyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Popis() As TextType
        Get
            Return Me.popisField
        End Get
        Set
            Me.popisField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")>  _
Public Class UpominkaTypType
    Inherits IdentifikatorType
    
End Class
End Namespace
