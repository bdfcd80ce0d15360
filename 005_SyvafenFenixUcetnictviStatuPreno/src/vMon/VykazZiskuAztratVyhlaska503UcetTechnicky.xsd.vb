' Same four-slot layout as VykazZiskuAztratVyhlaska503UcetNetechnicky, for the UcetTechnicky
' section: ObdobiMinule, Zakladna, Mezisoucet and Vysledek. Each is an ucetTechnickyType held in a
' private field and exposed through a property that XmlSerializer uses. Both classes share the
' VykazZiskuAztratVyhlaska503 namespace but declare different slot types.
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
    Public Class VykazZiskuAztratVyhlaska503UcetTechnicky
        
        ''' <summary>
        ''' Declared in element order: the serializer writes ObdobiMinule first and Vysledek last,
        ''' and skips any slot that is Nothing.
        ''' </summary>
        Private obdobiMinuleField As ucetTechnickyType
        
        Private zakladnaField As ucetTechnickyType
        
        Private mezisoucetField As ucetTechnickyType
        
        Private vysledekField As ucetTechnickyType
        
        '''<remarks/>
        Public Property ObdobiMinule() As ucetTechnickyType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zakladna() As ucetTechnickyType
            Get
                Return Me.zakladnaField
            End Get
            Set
                Me.zakladnaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mezisoucet() As ucetTechnickyType
            Get
                Return Me.mezisoucetField
            End Get
            Set
                Me.mezisoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vysledek() As ucetTechnickyType
            Get
                Return Me.vysledekField
            End Get
            Set
                ' Assigning here has no effect on the other three slots, so Vysledek is not
                ' recalculated when Zakladna or Mezisoucet change.
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
