' Maps XML schema types to classes for XmlSerializer: each class binds one schema type name in one
' namespace, inherits TextType and adds no members of its own. Separate classes are needed because
' names such as IdentifikacniCisloType and nazevType occur in more than one schema namespace, and
' each class maps to one qualified XML type. Option Strict On rejects implicit narrowing
' conversions and late binding.
Option Strict On
Option Explicit On


Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1")>  _
    Partial Public Class IdentifikacniCisloType9
        Inherits TextType
        
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create this class when reading
        ''' IdentifikacniCisloType from the SoupisPohledavekPodminenych namespace.
        ''' </summary>
        Public Sub New()
            ' Runs TextType's parameterless constructor, so the base class's setup still happens
            ' for this subclass.
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>  _
    Partial Public Class IdentifikacniCisloType10
        Inherits TextType
        
        ''' <summary>
        ''' The same constructor requirement, here for IdentifikacniCisloType in the SoupisZavazku
        ''' namespace; removing it would break deserializing that type.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:CUS0017:v1")>  _
    Partial Public Class nazevType3
        Inherits TextType
        
        ''' <summary>
        ''' Used when deserializing nazevType from CUS0017; nazevType2 covers the same name under
        ''' Fin_1_12_SF.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ucetKodType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Partial Public Class ucetKodType1
        Inherits TextType
        
        ''' <summary>
        ''' Constructor for ucetKodType in Fin_1_12_SF; the trailing digit keeps the class name
        ''' distinct within vMon.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Partial Public Class nazevType2
        Inherits TextType
        
        ''' <summary>
        ''' Pairs with nazevType3: both map nazevType and differ only in their XmlType namespace.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="radekCisloCastIIIType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Partial Public Class radekCisloCastIIIType2
        Inherits TextType
        
        ''' <summary>
        ''' Lets XmlSerializer create radekCisloCastIIIType instances from Fin_1_12_SF during
        ''' deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
End Namespace
