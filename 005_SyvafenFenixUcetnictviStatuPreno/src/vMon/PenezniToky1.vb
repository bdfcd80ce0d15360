' Defines two XML-bound record classes in the PenezniTokyVyhlaska503 schema namespace:
' PenezniToky1, with five statement elements, and ZmenyVlastnihoKapitalu1, with four period
' columns. Each public property is a bare get/set pair over a private field, with no validation,
' defaults or arithmetic. Every rule about the values therefore lives in their own types or in the
' code that fills and reads these objects. XmlSerializer turns each property into a child element
' named after it, in the namespace set by the XmlType attribute and in the order the properties
' are declared. AnonymousType marks both classes as inline schema types, so no type name of their
' own is written.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Partial Public Class PenezniToky1
        
        Private prostredkyPenezniStavPocatekSoucetField As prostredkyPenezniStavPocatekSoucetType
        
        ''' <summary>
        ''' CastI and CastII share castType, so a change to that type alters both elements at once.
        ''' The two parts are told apart only by the property they sit in.
        ''' </summary>
        Private castIField As castType
        
        Private castIIField As castType
        
        Private penezniProstredkyZmenaStavuCelkovaField As penezniProstredkyZmenaStavuCelkovaType
        
        Private penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField As penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetType
        
        '''<remarks/>
        Public Property ProstredkyPenezniStavPocatekSoucet() As prostredkyPenezniStavPocatekSoucetType
            Get
                Return Me.prostredkyPenezniStavPocatekSoucetField
            End Get
            Set
                ' The setter accepts any value, including Nothing where the type allows it.
                ' XmlSerializer then simply omits the element rather than reporting a gap.
                Me.prostredkyPenezniStavPocatekSoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CastI() As castType
            Get
                Return Me.castIField
            End Get
            Set
                Me.castIField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CastII() As castType
            Get
                Return Me.castIIField
            End Get
            Set
                Me.castIIField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PenezniProstredkyZmenaStavuCelkova() As penezniProstredkyZmenaStavuCelkovaType
            Get
                Return Me.penezniProstredkyZmenaStavuCelkovaField
            End Get
            Set
                Me.penezniProstredkyZmenaStavuCelkovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PenezniProstredkyStavOkamzikSestaveniDenRozvahovySoucet() As penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetType
            Get
                Return Me.penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField
            End Get
            Set
                Me.penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Partial Public Class ZmenyVlastnihoKapitalu1
        
        ''' <summary>
        ''' All four columns share kapitalVlastniType1. Nothing here derives ObdobiBezne from
        ''' ObdobiMinule, StavZvyseni and StavSnizeni, so whether the figures add up is left to the
        ''' code that fills them.
        ''' </summary>
        Private obdobiMinuleField As kapitalVlastniType1
        
        Private stavZvyseniField As kapitalVlastniType1
        
        Private stavSnizeniField As kapitalVlastniType1
        
        Private obdobiBezneField As kapitalVlastniType1
        
        '''<remarks/>
        Public Property ObdobiMinule() As kapitalVlastniType1
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavZvyseni() As kapitalVlastniType1
            Get
                Return Me.stavZvyseniField
            End Get
            Set
                Me.stavZvyseniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavSnizeni() As kapitalVlastniType1
            Get
                Return Me.stavSnizeniField
            End Get
            Set
                Me.stavSnizeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezne() As kapitalVlastniType1
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
    End Class
    
End Namespace
