' Describes a report in the RozvahaVyhlaska503 schema namespace as a root with a header and two
' part classes, Aktiva and Pasiva. Both parts have four columns. As in the other vMon classes,
' every property only stores or returns a private field, and XmlSerializer writes the properties
' as child elements in declaration order. Here that order differs from the other Rozvaha classes:
' ObdobiMinule comes first and the current-period columns are VyseHruba, Uprava and VyseCista. Any
' code that copies values between these report classes must therefore map columns by name, not by
' position.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Partial Public Class RozvahaVyhlaska503
        
        ''' <summary>
        ''' The header type is the one shared across vMon. Aktiva and Pasiva use classes specific to
        ''' this namespace.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private aktivaField As RozvahaVyhlaska503Aktiva
        
        Private pasivaField As RozvahaVyhlaska503Pasiva
        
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
        Public Property Aktiva() As RozvahaVyhlaska503Aktiva
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pasiva() As RozvahaVyhlaska503Pasiva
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Partial Public Class RozvahaVyhlaska503Aktiva
        
        ''' <summary>
        ''' ObdobiMinule is declared first here, so its element precedes VyseHruba, Uprava and
        ''' VyseCista. This is the reverse of the RozvahaOSS, PO, SF and USC asset parts, where the
        ''' previous period comes last.
        ''' </summary>
        Private obdobiMinuleField As _aktivaType
        
        Private vyseHrubaField As _aktivaType
        
        Private upravaField As _aktivaType
        
        ''' <summary>
        ''' VyseCista is stored, not derived from VyseHruba and Uprava; all four _aktivaType columns
        ''' hold exactly what was assigned.
        ''' </summary>
        Private vyseCistaField As _aktivaType
        
        '''<remarks/>
        Public Property ObdobiMinule() As _aktivaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VyseHruba() As _aktivaType
            Get
                Return Me.vyseHrubaField
            End Get
            Set
                Me.vyseHrubaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Uprava() As _aktivaType
            Get
                Return Me.upravaField
            End Get
            Set
                Me.upravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VyseCista() As _aktivaType
            Get
                Return Me.vyseCistaField
            End Get
            Set
                Me.vyseCistaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Partial Public Class RozvahaVyhlaska503Pasiva
        
        ''' <summary>
        ''' Pasiva here mirrors Aktiva with the same four columns in the same order, typed
        ''' _pasivaType. The other Rozvaha classes in vMon keep only two liability columns.
        ''' </summary>
        Private obdobiMinuleField As _pasivaType
        
        Private vyseHrubaField As _pasivaType
        
        Private upravaField As _pasivaType
        
        ''' <summary>
        ''' As on the asset side, no column is computed from another, so a VyseCista that disagrees
        ''' with VyseHruba and Uprava is written unchanged.
        ''' </summary>
        Private vyseCistaField As _pasivaType
        
        '''<remarks/>
        Public Property ObdobiMinule() As _pasivaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VyseHruba() As _pasivaType
            Get
                Return Me.vyseHrubaField
            End Get
            Set
                Me.vyseHrubaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Uprava() As _pasivaType
            Get
                Return Me.upravaField
            End Get
            Set
                Me.upravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VyseCista() As _pasivaType
            Get
                Return Me.vyseCistaField
            End Get
            Set
                ' A Nothing value, where the type allows it, leaves the element out; nothing
                ' checks that all four columns are present.
                Me.vyseCistaField = value
            End Set
        End Property
    End Class
    
End Namespace
