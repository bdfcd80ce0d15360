' Describes a report in the RozvahaOSS schema namespace as a three-class tree. RozvahaOSS holds
' the shared report header plus one Aktiva part and one Pasiva part, and each part holds one value
' set per column. Every property is a bare accessor over a private field, so a document is built
' top-down: create the parts, fill their columns, then assign them to the root. XmlSerializer
' walks the same tree when writing or reading XML. Nothing is computed or checked here.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1")>  _
    Partial Public Class RozvahaOSS
        
        ''' <summary>
        ''' VykazHlavickaType is the same header type used by the other report roots in vMon. The
        ''' two parts are classes of their own, declared below.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private aktivaField As RozvahaOSSAktiva
        
        Private pasivaField As RozvahaOSSPasiva
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                ' The header is stored exactly as given; nothing here fills in or checks its
                ' contents.
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Aktiva() As RozvahaOSSAktiva
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pasiva() As RozvahaOSSPasiva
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1")>  _
    Partial Public Class RozvahaOSSAktiva
        
        ''' <summary>
        ''' Aktiva carries four columns of one AktivaType: three for ObdobiBezne (Brutto, Korekce,
        ''' Netto) and one for ObdobiMinule. No column is computed from another, so any relation
        ''' between them is up to the caller.
        ''' </summary>
        Private obdobiBezneBruttoField As AktivaType
        
        Private obdobiBezneKorekceField As AktivaType
        
        Private obdobiBezneNettoField As AktivaType
        
        ''' <summary>
        ''' Declared last, so XmlSerializer writes the ObdobiMinule element after the three
        ''' ObdobiBezne columns.
        ''' </summary>
        Private obdobiMinuleField As AktivaType
        
        '''<remarks/>
        Public Property ObdobiBezneBrutto() As AktivaType
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneKorekce() As AktivaType
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneNetto() As AktivaType
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As AktivaType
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1")>  _
    Partial Public Class RozvahaOSSPasiva
        
        ''' <summary>
        ''' Pasiva has only two columns, ObdobiBezne and ObdobiMinule, both of PasivaType, with no
        ''' Brutto/Korekce/Netto split.
        ''' </summary>
        Private obdobiBezneField As PasivaType
        
        Private obdobiMinuleField As PasivaType
        
        '''<remarks/>
        Public Property ObdobiBezne() As PasivaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As PasivaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                ' Leaving a column as Nothing, where its type allows it, drops that element from
                ' the XML without any warning about an incomplete report.
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
End Namespace
