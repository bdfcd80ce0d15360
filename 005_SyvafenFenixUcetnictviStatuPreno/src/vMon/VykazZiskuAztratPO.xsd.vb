' Holds the Vynosy part of the VykazZiskuAztratPO schema as four VynosyType1 values, one for each
' pairing of ObdobiBezne or ObdobiMinule with CinnostHlavni or CinnostHospodarska. XmlSerializer
' reads and writes them through the properties. The class itself neither sums nor compares the
' four slots.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1")>  _
    Public Class VykazZiskuAztratPOVynosy
        
        ''' <summary>
        ''' The ObdobiBezne pair precedes the ObdobiMinule pair, and within each pair CinnostHlavni
        ''' precedes CinnostHospodarska. XmlSerializer writes the elements in that order and leaves
        ''' out any slot that is Nothing.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As VynosyType1
        
        Private obdobiBezneCinnostHospodarskaField As VynosyType1
        
        Private obdobiMinuleCinnostHlavniField As VynosyType1
        
        Private obdobiMinuleCinnostHospodarskaField As VynosyType1
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As VynosyType1
            Get
                ' Returns the stored value with no default, so a slot absent from the parsed
                ' document reads as Nothing.
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As VynosyType1
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As VynosyType1
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As VynosyType1
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
End Namespace
