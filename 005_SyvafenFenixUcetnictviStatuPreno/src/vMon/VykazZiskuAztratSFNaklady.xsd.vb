' Carries the block that VykazZiskuAztratSF.Naklady refers to, as four NakladyType2 values keyed
' by ObdobiBezne or ObdobiMinule and by CinnostHlavni or CinnostHospodarska. The XmlType attribute
' puts it in the same VykazZiskuAztratSF namespace as its parent and marks it anonymous, so its
' element in the parent has no named schema type.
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
    Public Class VykazZiskuAztratSFNaklady
        
        ''' <summary>
        ''' NakladyType2 is a separate class from the NakladyType3 used by
        ''' VykazZiskuAztratUSCNaklady, so the two reports type their slots independently.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As NakladyType2
        
        Private obdobiBezneCinnostHospodarskaField As NakladyType2
        
        Private obdobiMinuleCinnostHlavniField As NakladyType2
        
        Private obdobiMinuleCinnostHospodarskaField As NakladyType2
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As NakladyType2
            Get
                ' Plain getter: it returns the stored value and creates no default when that value
                ' is Nothing.
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As NakladyType2
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As NakladyType2
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As NakladyType2
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
End Namespace
