' Defines two nested XmlSerializer types in the StatementTypes namespace: the outer type holds
' four slots of the same per-period type, and that inner type holds two result values. Data flows
' only by composition, from outer element to inner element to leaf value, with no computation.
' Every field starts as Nothing and is left out of the output until set. No property has an
' XmlElement attribute, so each child element takes its property name and the namespace declared
' on its class.
Imports System.Xml.Serialization
Imports System
Imports System.ComponentModel

Namespace vMon
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Class VysledovkaVysledekHospodareniType
        Inherits Object
        
        ''' <summary>
        ''' All four fields share one type, and no rule links them, so each slot can be filled and
        ''' read independently. Only the element names tell the slots apart, so swapping two
        ''' property names would swap their data in the XML.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As VysledovkaVysledekHospodareniObdobiType
        
        Private obdobiBezneCinnostHospodarskaField As VysledovkaVysledekHospodareniObdobiType
        
        Private obdobiMinuleCinnostHlavniField As VysledovkaVysledekHospodareniObdobiType
        
        Private obdobiMinuleCinnostHospodarskaField As VysledovkaVysledekHospodareniObdobiType
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHlavni() As VysledovkaVysledekHospodareniObdobiType
            Get
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiBezneCinnostHospodarska() As VysledovkaVysledekHospodareniObdobiType
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHlavni() As VysledovkaVysledekHospodareniObdobiType
            Get
                ' These four properties are emitted in declaration order, so moving one reorders
                ' the children of the outer element.
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiMinuleCinnostHospodarska() As VysledovkaVysledekHospodareniObdobiType
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Class VysledovkaVysledekHospodareniObdobiType
        Inherits Object
        
        ''' <summary>
        ''' Every slot of the outer type uses this inner type, so a change here alters all four of
        ''' them at once.
        ''' </summary>
        Private vysledekHospodareniPredZdanenimField As VysledekHospodareniPredZdanenimType
        
        Private vysledekHospodareniObdobiBezneField As VysledekHospodareniObdobiBezneType
        
        '''<remarks/>
        Public Property VysledekHospodareniPredZdanenim() As VysledekHospodareniPredZdanenimType
            Get
                Return Me.vysledekHospodareniPredZdanenimField
            End Get
            Set
                Me.vysledekHospodareniPredZdanenimField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VysledekHospodareniObdobiBezne() As VysledekHospodareniObdobiBezneType
            Get
                ' This returns Nothing when the element was missing from the parsed XML, so code
                ' walking from outer slot to inner value to leaf must check each level.
                Return Me.vysledekHospodareniObdobiBezneField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneField = value
            End Set
        End Property
    End Class
End Namespace
