' Represents the UcetNetechnicky section of the VykazZiskuAztratVyhlaska503 schema as four
' ucetNetechnickyType values named ObdobiMinule, Zakladna, Mezisoucet and Vysledek, each behind a
' plain property for XmlSerializer. The class stores these values side by side without computing
' one from another. Whatever relation Mezisoucet and Vysledek have to the other two must be
' produced by the caller.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class VykazZiskuAztratVyhlaska503UcetNetechnicky
        
        ''' <summary>
        ''' Output order follows the declarations: ObdobiMinule, Zakladna, Mezisoucet, Vysledek. Any
        ''' slot that is Nothing is left out.
        ''' </summary>
        Private obdobiMinuleField As ucetNetechnickyType
        
        Private zakladnaField As ucetNetechnickyType
        
        Private mezisoucetField As ucetNetechnickyType
        
        Private vysledekField As ucetNetechnickyType
        
        '''<remarks/>
        Public Property ObdobiMinule() As ucetNetechnickyType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zakladna() As ucetNetechnickyType
            Get
                Return Me.zakladnaField
            End Get
            Set
                Me.zakladnaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mezisoucet() As ucetNetechnickyType
            Get
                Return Me.mezisoucetField
            End Get
            Set
                Me.mezisoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As ucetNetechnickyType
            Get
                Return Me.vysledekField
            End Get
            Set
                ' VB identifiers are case-insensitive, so the type name ucetNetechnickyType cannot
                ' coexist with a class spelled UcetNetechnickyType in the same namespace.
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
