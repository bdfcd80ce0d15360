' Describes a report in the RozvahaUSC schema namespace: a root with a header, an Aktiva part and
' a Pasiva part, and two part classes that hold the column values. Each property is a plain
' pass-through to a private field with no side effects, so the order in which properties are set
' does not matter. Only the complete tree at serialization time counts. XmlSerializer maps each
' property to an element of the same name in this namespace, following declaration order.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1")>  _
    Partial Public Class RozvahaUSC
        
        ''' <summary>
        ''' The root links the header type shared by the vMon reports with the two part classes
        ''' defined for this namespace.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private aktivaField As RozvahaUSCAktiva
        
        Private pasivaField As RozvahaUSCPasiva
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                ' Nothing validates the header on assignment; an empty or Nothing header is
                ' accepted here.
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Aktiva() As RozvahaUSCAktiva
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pasiva() As RozvahaUSCPasiva
            Get
                Return Me.pasivaField
            End Get
            Set
                Me.pasivaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1")>  _
    Partial Public Class RozvahaUSCAktiva
        
        ''' <summary>
        ''' The asset side has four AktivaType3 columns: three for ObdobiBezne (Brutto, Korekce,
        ''' Netto) and ObdobiMinule. None is recalculated from the others, so the values must
        ''' already be final when assigned.
        ''' </summary>
        Private obdobiBezneBruttoField As AktivaType3
        
        Private obdobiBezneKorekceField As AktivaType3
        
        Private obdobiBezneNettoField As AktivaType3
        
        ''' <summary>
        ''' Declared after the ObdobiBezne columns, so the ObdobiMinule element is written last.
        ''' </summary>
        Private obdobiMinuleField As AktivaType3
        
        '''<remarks/>
        Public Property ObdobiBezneBrutto() As AktivaType3
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneKorekce() As AktivaType3
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneNetto() As AktivaType3
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As AktivaType3
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1")>  _
    Partial Public Class RozvahaUSCPasiva
        
        ''' <summary>
        ''' The Pasiva side has only two columns, ObdobiBezne and ObdobiMinule, of PasivaType3, with
        ''' no gross, correction or net split.
        ''' </summary>
        Private obdobiBezneField As PasivaType3
        
        Private obdobiMinuleField As PasivaType3
        
        '''<remarks/>
        Public Property ObdobiBezne() As PasivaType3
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As PasivaType3
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                ' A Nothing column, where its type allows it, is skipped on serialization rather
                ' than reported, so a half-filled Pasiva still writes.
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
End Namespace
