Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    ''' <summary>
    ''' Unlike SF and USC, this report splits into UcetTechnicky and UcetNetechnicky sections
    ''' instead of Naklady and Vynosy. It has no VysledekHospodareni element. Elements are written
    ''' in declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class VykazZiskuAztratVyhlaska503
        
        ''' <summary>
        ''' Backing field for the header element, which is written first; it starts as Nothing, and
        ''' the serializer fills or reads it only through the VykazHlavicka property.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Backing field for the technical-account section; if it is left as Nothing, XmlSerializer
        ''' writes no element for it, because no IsNullable setting is given.
        ''' </summary>
        Private ucetTechnickyField As VykazZiskuAztratVyhlaska503UcetTechnicky
        
        ''' <summary>
        ''' Backing field for the non-technical-account section, which is written last; the same
        ''' Nothing rule applies as for the technical section.
        ''' </summary>
        Private ucetNetechnickyField As VykazZiskuAztratVyhlaska503UcetNetechnicky
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                ' The setter stores the value without any check, so nothing here rejects Nothing
                ' or an incomplete header before serialization.
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetTechnicky() As VykazZiskuAztratVyhlaska503UcetTechnicky
            Get
                Return Me.ucetTechnickyField
            End Get
            Set
                Me.ucetTechnickyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetNetechnicky() As VykazZiskuAztratVyhlaska503UcetNetechnicky
            Get
                Return Me.ucetNetechnickyField
            End Get
            Set
                Me.ucetNetechnickyField = value
            End Set
        End Property
    End Class
    
End Namespace
