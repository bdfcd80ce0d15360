' Models an XML document in the urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1 namespace with the
' same four-block layout as VykazZiskuAztratOSS. Its Naklady class, however, uses NakladyType1
' instead of NakladyType, so the two forms' cost blocks are distinct classes. XmlSerializer reads
' and writes the members directly, with no checks and no derived values.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace vMon
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1")>  _
Public Class VykazZiskuAztratPO
    
    ''' <summary>
    ''' VykazHlavickaType and VysledovkaVysledekHospodareniType are the same classes used by
    ''' VykazZiskuAztratOSS, so those two blocks can be shared between the forms by reference.
    ''' Naklady and Vynosy cannot be shared that way.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    Private nakladyField As VykazZiskuAztratPONaklady
    
    Private vynosyField As VykazZiskuAztratPOVynosy
    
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
    Public Property Naklady() As VykazZiskuAztratPONaklady
        Get
            Return Me.nakladyField
        End Get
        Set
            Me.nakladyField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Vynosy() As VykazZiskuAztratPOVynosy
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1")>  _
Public Class VykazZiskuAztratPONaklady
    
    ''' <summary>
    ''' Four NakladyType1 members on the same period-by-activity grid as the OSS form. NakladyType1
    ''' and NakladyType are separate classes, so moving values between the forms means building new
    ''' objects rather than assigning.
    ''' </summary>
    Private obdobiBezneCinnostHlavniField As NakladyType1
    
    Private obdobiBezneCinnostHospodarskaField As NakladyType1
    
    Private obdobiMinuleCinnostHlavniField As NakladyType1
    
    Private obdobiMinuleCinnostHospodarskaField As NakladyType1
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHlavni() As NakladyType1
        Get
            Return Me.obdobiBezneCinnostHlavniField
        End Get
        Set
            Me.obdobiBezneCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiBezneCinnostHospodarska() As NakladyType1
        Get
            Return Me.obdobiBezneCinnostHospodarskaField
        End Get
        Set
            Me.obdobiBezneCinnostHospodarskaField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHlavni() As NakladyType1
        Get
            Return Me.obdobiMinuleCinnostHlavniField
        End Get
        Set
            Me.obdobiMinuleCinnostHlavniField = Value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ObdobiMinuleCinnostHospodarska() As NakladyType1
        Get
            ' Like every cell here, ObdobiMinuleCinnostHospodarska is left out of the XML while
            ' Nothing, and it is never filled from the other three cells.
            Return Me.obdobiMinuleCinnostHospodarskaField
        End Get
        Set
            Me.obdobiMinuleCinnostHospodarskaField = Value
        End Set
    End Property
End Class
End Namespace
