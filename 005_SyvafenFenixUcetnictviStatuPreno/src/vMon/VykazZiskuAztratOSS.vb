' Models an XML document in the urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1 namespace as four
' blocks: a header, Naklady, Vynosy and VysledekHospodareni. Each block is a separate object the
' caller builds and assigns. The Naklady and Vynosy classes each hold four members of one type,
' crossing ObdobiBezne or ObdobiMinule with CinnostHlavni or CinnostHospodarska. XmlSerializer
' reads and writes these members as they are. No total or result is computed here, so
' VysledekHospodareni must be filled separately and kept consistent with the other blocks by the
' caller.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace vMon
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1")>  _
Public Class VykazZiskuAztratOSS
    
    ''' <summary>
    ''' The header and VysledovkaVysledekHospodareniType are shared with VykazZiskuAztratPO. Naklady
    ''' and Vynosy use classes specific to this form.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    Private nakladyField As VykazZiskuAztratOSSNaklady
    
    Private vynosyField As VykazZiskuAztratOSSVynosy
    
    Private vysledekHospodareniField As VysledovkaVysledekHospodareniType
    
    '''<remarks/>
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Naklady() As VykazZiskuAztratOSSNaklady
        Get
            ' Naklady is Nothing until a VykazZiskuAztratOSSNaklady object is assigned. Setting
            ' one of its grid members first needs that object created here.
            Return Me.nakladyField
        End Get
        Set
            Me.nakladyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vynosy() As VykazZiskuAztratOSSVynosy
        Get
            Return Me.vynosyField
        End Get
        Set
            Me.vynosyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VysledekHospodareni() As VysledovkaVysledekHospodareniType
        Get
            Return Me.vysledekHospodareniField
        End Get
        Set
            Me.vysledekHospodareniField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1")>  _
Public Class VykazZiskuAztratOSSNaklady
    
    ''' <summary>
    ''' The four fields form a two-by-two grid. A value for ObdobiBezne and CinnostHlavni goes in
    ''' ObdobiBezneCinnostHlavni, and leaving ObdobiMinuleCinnostHospodarska as Nothing drops just
    ''' that one element from the XML.
    ''' </summary>
    Private obdobiBezneCinnostHlavniField As NakladyType
    
    Private obdobiBezneCinnostHospodarskaField As NakladyType
    
    Private obdobiMinuleCinnostHlavniField As NakladyType
    
    Private obdobiMinuleCinnostHospodarskaField As NakladyType
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHlavni() As NakladyType
        Get
            Return Me.obdobiBezneCinnostHlavniField
        End Get
        Set
            Me.obdobiBezneCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHospodarska() As NakladyType
        Get
            ' Each grid cell is stored and returned by reference. Assigning one NakladyType object
            ' to two cells makes them always show the same values.
            Return Me.obdobiBezneCinnostHospodarskaField
        End Get
        Set
            Me.obdobiBezneCinnostHospodarskaField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHlavni() As NakladyType
        Get
            Return Me.obdobiMinuleCinnostHlavniField
        End Get
        Set
            Me.obdobiMinuleCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHospodarska() As NakladyType
        Get
            Return Me.obdobiMinuleCinnostHospodarskaField
        End Get
        Set
            Me.obdobiMinuleCinnostHospodarskaField = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1")>  _
Public Class VykazZiskuAztratOSSVynosy
    
    ''' <summary>
    ''' Same grid as VykazZiskuAztratOSSNaklady but typed VynosyType, so a NakladyType object cannot
    ''' be placed here under Option Strict.
    ''' </summary>
    Private obdobiBezneCinnostHlavniField As VynosyType
    
    Private obdobiBezneCinnostHospodarskaField As VynosyType
    
    Private obdobiMinuleCinnostHlavniField As VynosyType
    
    Private obdobiMinuleCinnostHospodarskaField As VynosyType
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHlavni() As VynosyType
        Get
            Return Me.obdobiBezneCinnostHlavniField
        End Get
        Set
            Me.obdobiBezneCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHospodarska() As VynosyType
        Get
            Return Me.obdobiBezneCinnostHospodarskaField
        End Get
        Set
            Me.obdobiBezneCinnostHospodarskaField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHlavni() As VynosyType
        Get
            Return Me.obdobiMinuleCinnostHlavniField
        End Get
        Set
            Me.obdobiMinuleCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHospodarska() As VynosyType
        Get
            ' ObdobiMinuleCinnostHospodarska is independent of the ObdobiBezne cells. Filling the
            ' current-period cells never carries values into it.
            Return Me.obdobiMinuleCinnostHospodarskaField
        End Get
        Set
            Me.obdobiMinuleCinnostHospodarskaField = Value
        End Set
    End Property
End Class
End Namespace
