' Carries the block referenced by VykazZiskuAztratSF.Vynosy: four VynosyType2 values, one per
' combination of ObdobiBezne or ObdobiMinule with CinnostHlavni or CinnostHospodarska. They are
' kept in private fields and exposed to XmlSerializer through matching properties. The class
' mirrors VykazZiskuAztratSFNaklady slot for slot, so the same period and activity can be paired
' across the two blocks by property name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratSF:v1")>  _
    Public Class VykazZiskuAztratSFVynosy
        
        ''' <summary>
        ''' Declaration order fixes the element order on output: both ObdobiBezne slots first, then
        ''' both ObdobiMinule slots. A slot left Nothing is omitted rather than written empty.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As VynosyType2
        
        Private obdobiBezneCinnostHospodarskaField As VynosyType2
        
        Private obdobiMinuleCinnostHlavniField As VynosyType2
        
        Private obdobiMinuleCinnostHospodarskaField As VynosyType2
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As VynosyType2
            Get
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                ' The setter keeps whatever it receives. Pairing this slot with the matching
                ' Naklady slot is up to the caller.
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As VynosyType2
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As VynosyType2
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As VynosyType2
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
End Namespace
