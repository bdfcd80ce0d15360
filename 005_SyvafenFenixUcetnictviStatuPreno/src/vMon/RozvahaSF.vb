' Describes a report in the RozvahaSF schema namespace with the same shape as the other Rozvaha
' classes in vMon: a root holding a header, an Aktiva part and a Pasiva part. Each part holds
' column values of its own numbered type. Every property just reads or writes a private field, so
' the object tree is exactly what the caller assigned. XmlSerializer emits child elements named
' after the properties, in the order they are declared.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaSF:v1")>  _
    Partial Public Class RozvahaSF
        
        ''' <summary>
        ''' Header, Aktiva and Pasiva are the only children. The part classes follow below and carry
        ''' this namespace in their XmlType attribute.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private aktivaField As RozvahaSFAktiva
        
        Private pasivaField As RozvahaSFPasiva
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                ' The setter does not copy or check the header; whatever was assigned is what gets
                ' written.
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Aktiva() As RozvahaSFAktiva
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pasiva() As RozvahaSFPasiva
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaSF:v1")>  _
    Partial Public Class RozvahaSFAktiva
        
        ''' <summary>
        ''' Four asset columns share AktivaType2: Brutto, Korekce and Netto for ObdobiBezne, plus
        ''' ObdobiMinule. The Netto figure is stored, not computed, so it stays whatever the caller
        ''' put there.
        ''' </summary>
        Private obdobiBezneBruttoField As AktivaType2
        
        Private obdobiBezneKorekceField As AktivaType2
        
        Private obdobiBezneNettoField As AktivaType2
        
        ''' <summary>
        ''' Last of the four, so its element follows the three ObdobiBezne elements in the output.
        ''' </summary>
        Private obdobiMinuleField As AktivaType2
        
        '''<remarks/>
        Public Property ObdobiBezneBrutto() As AktivaType2
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneKorekce() As AktivaType2
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneNetto() As AktivaType2
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As AktivaType2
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaSF:v1")>  _
    Partial Public Class RozvahaSFPasiva
        
        ''' <summary>
        ''' Pasiva keeps only ObdobiBezne and ObdobiMinule, both of PasivaType2, with no gross and
        ''' correction split.
        ''' </summary>
        Private obdobiBezneField As PasivaType2
        
        Private obdobiMinuleField As PasivaType2
        
        '''<remarks/>
        Public Property ObdobiBezne() As PasivaType2
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As PasivaType2
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                ' An unset column remains Nothing, where its type allows it, and XmlSerializer
                ' leaves it out instead of raising an error.
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
End Namespace
