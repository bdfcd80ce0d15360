' Models a report in the ROP_2010 schema namespace as XML-bound objects: a root class with a
' header, a total amount and a list of rows, and a row class for one entry. Properties are plain
' get/set pairs over private fields with no checks, so the Celkem total is stored as given and is
' never summed from the rows here. XmlSerializer writes the header, the total and then the rows as
' child elements, in that declaration order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:ROP_2010:v1")>  _
    Partial Public Class VykazROP2010
        
        Private vykazHlavickaField As VykazHlavickaType
        
        Private celkemField As FinancniCastkaType
        
        ''' <summary>
        ''' Rows are kept in a plain array. Because of the XmlElement attribute on the property,
        ''' each row becomes a sibling VykazRadek element with no wrapping list element; two rows
        ''' give two consecutive VykazRadek elements.
        ''' </summary>
        Private vykazRadekField() As VykazROP2010VykazRadek
        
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
        Public Property Celkem() As FinancniCastkaType
            Get
                Return Me.celkemField
            End Get
            Set
                Me.celkemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazROP2010VykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                ' Assigning replaces the whole array. Adding a row means building a new, larger
                ' array, since a .NET array cannot grow in place.
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:ROP_2010:v1")>  _
    Partial Public Class VykazROP2010VykazRadek
        
        ''' <summary>
        ''' Each row carries a measure kind, paragraph and item codes, a date and an amount. None of
        ''' them is checked against the others or against the header.
        ''' </summary>
        Private rozpoctoveOpatreniDruhField As PocetType
        
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private datumField As DatumXMLOmezenyRozsahType
        
        ''' <summary>
        ''' The row amount uses the same FinancniCastkaType as the report total, yet nothing ties
        ''' Celkem to the sum of the row amounts.
        ''' </summary>
        Private castkaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property RozpoctoveOpatreniDruh() As PocetType
            Get
                Return Me.rozpoctoveOpatreniDruhField
            End Get
            Set
                Me.rozpoctoveOpatreniDruhField = value
            End Set
        End Property
        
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
        Public Property Datum() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
End Namespace
