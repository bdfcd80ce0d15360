' Describes a report in the RozvahaPO schema namespace as a root with a header and two parts,
' Aktiva and Pasiva, each holding per-column value sets. The classes only store references handed
' to their setters. There is no constructor logic, validation or arithmetic, so the caller fills
' the tree from the columns upward and assigns the parts to the root before serializing.
' XmlSerializer maps each property to an element of the same name, in declaration order, within
' this namespace.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1")>  _
    Partial Public Class RozvahaPO
        
        ''' <summary>
        ''' The root keeps the report header type shared across vMon, next to two part classes that
        ''' belong to this namespace only.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private aktivaField As RozvahaPOAktiva
        
        Private pasivaField As RozvahaPOPasiva
        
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
        Public Property Aktiva() As RozvahaPOAktiva
            Get
                ' Reading Aktiva before anything was assigned returns Nothing, so callers have to
                ' check before reaching into its columns.
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pasiva() As RozvahaPOPasiva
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1")>  _
    Partial Public Class RozvahaPOAktiva
        
        ''' <summary>
        ''' All four asset columns use AktivaType1, a type distinct by name from the asset types of
        ''' the sibling reports. ObdobiBezneBrutto, ObdobiBezneKorekce and ObdobiBezneNetto are
        ''' stored side by side, and none is derived from the others here.
        ''' </summary>
        Private obdobiBezneBruttoField As AktivaType1
        
        Private obdobiBezneKorekceField As AktivaType1
        
        Private obdobiBezneNettoField As AktivaType1
        
        ''' <summary>
        ''' The previous-period column is declared after the current-period ones, which fixes its
        ''' position as the last element when written.
        ''' </summary>
        Private obdobiMinuleField As AktivaType1
        
        '''<remarks/>
        Public Property ObdobiBezneBrutto() As AktivaType1
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneKorekce() As AktivaType1
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneNetto() As AktivaType1
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As AktivaType1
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1")>  _
    Partial Public Class RozvahaPOPasiva
        
        ''' <summary>
        ''' Pasiva keeps just a current and a previous period column, both of PasivaType1. Unlike
        ''' Aktiva, it has no correction or net split.
        ''' </summary>
        Private obdobiBezneField As PasivaType1
        
        Private obdobiMinuleField As PasivaType1
        
        '''<remarks/>
        Public Property ObdobiBezne() As PasivaType1
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinule() As PasivaType1
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                ' No check relates this column to ObdobiBezne; any comparison or carry-over
                ' between periods happens elsewhere.
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
End Namespace
