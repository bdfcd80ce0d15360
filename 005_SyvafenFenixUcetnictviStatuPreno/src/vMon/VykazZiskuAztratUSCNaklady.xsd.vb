' Holds the Naklady block of VykazZiskuAztratUSC: four NakladyType3 slots, one per pairing of
' ObdobiBezne or ObdobiMinule with CinnostHlavni or CinnostHospodarska. Each is stored in a
' private field that XmlSerializer reaches through its property. The class sits in the
' VykazZiskuAztratUSC namespace and, like its parent, is anonymous in the schema.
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
    Public Class VykazZiskuAztratUSCNaklady
        
        ''' <summary>
        ''' The four slots share NakladyType3. Nothing here computes totals across them or checks
        ''' the ObdobiMinule slots against another report.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As NakladyType3
        
        Private obdobiBezneCinnostHospodarskaField As NakladyType3
        
        Private obdobiMinuleCinnostHlavniField As NakladyType3
        
        Private obdobiMinuleCinnostHospodarskaField As NakladyType3
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As NakladyType3
            Get
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                ' Setters store the argument unchanged, Nothing included, which makes the element
                ' disappear on the next serialization.
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As NakladyType3
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As NakladyType3
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As NakladyType3
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
End Namespace
