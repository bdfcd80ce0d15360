' Holds the Vynosy block of VykazZiskuAztratUSC, built like VykazZiskuAztratUSCNaklady but with
' VynosyType3 slots. XmlSerializer maps each property to a child element of the same name in the
' VykazZiskuAztratUSC namespace, in declaration order. The four slots therefore appear as
' ObdobiBezneCinnostHlavni, ObdobiBezneCinnostHospodarska, ObdobiMinuleCinnostHlavni and
' ObdobiMinuleCinnostHospodarska.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1")>  _
    Public Class VykazZiskuAztratUSCVynosy
        
        ''' <summary>
        ''' VynosyType3 is a different class from the VynosyType1 and VynosyType2 used by
        ''' VykazZiskuAztratPOVynosy and VykazZiskuAztratSFVynosy, so each report keeps its own slot
        ''' type.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As VynosyType3
        
        Private obdobiBezneCinnostHospodarskaField As VynosyType3
        
        Private obdobiMinuleCinnostHlavniField As VynosyType3
        
        Private obdobiMinuleCinnostHospodarskaField As VynosyType3
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As VynosyType3
            Get
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As VynosyType3
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As VynosyType3
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As VynosyType3
            Get
                ' Reads back whatever the setter or deserializer stored. A slot missing from the
                ' input stays Nothing.
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
End Namespace
