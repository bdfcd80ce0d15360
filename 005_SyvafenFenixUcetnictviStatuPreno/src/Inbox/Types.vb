' Declares XML-serializable classes that bind schema types from several namespaces to the existing
' TextType and FinancniCastkaType bases, so XmlSerializer can read and write them. No class adds a
' member; each only carries an XmlType attribute pairing a namespace with a schema type name, and
' inherits all content handling from its base. The same schema name recurs across namespaces, so
' the CLR class names get numeric suffixes while TypeName keeps the schema name. The serializer
' matches on namespace plus TypeName, never on the class name, so renaming a class leaves the XML
' unchanged while editing TypeName or Namespace changes which schema type it maps to.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Inbox

    ''' <summary>
    ''' Schema type IdentifikacniCisloType also appears at the Cast12, SoupisPohledavekPodminenych
    ''' and Cast11 classes below; the suffix 4 only keeps the CLR names apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1", TypeName:="IdentifikacniCisloType")>  _
    Public Class IdentifikacniCisloType4
        Inherits TextType

    End Class

    ''' <summary>
    ''' Text content comes wholly from TextType; the suffix 3 exists only in the CLR name, and XML
    ''' sees plain CinnostType in this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1", TypeName:="CinnostType")>  _
    Public Class CinnostType3
        Inherits TextType

    End Class

    ''' <summary>
    ''' This and the next two classes all map TypeName nazevType, told apart only by namespace
    ''' (CUS0002, CUS0017, Fin_SPO); suffixes run 3, 2, 1 and do not follow namespace order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CUS0002:v1", TypeName:="nazevType")>  _
    Public Class nazevType3
        Inherits TextType

    End Class

    ''' <summary>
    ''' Same TypeName as the class above; the CUS0017 namespace alone makes it a distinct schema
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CUS0017:v1", TypeName:="nazevType")>  _
    Public Class nazevType2
        Inherits TextType

    End Class

    ''' <summary>
    ''' Third nazevType binding, here for Fin_SPO; content is inherited unchanged from TextType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO:v1", TypeName:="nazevType")>  _
    Public Class nazevType1
        Inherits TextType

    End Class

    ''' <summary>
    ''' Cast12 binding of IdentifikacniCisloType, with no members beyond those of TextType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1", TypeName:="IdentifikacniCisloType")>  _
    Public Class IdentifikacniCisloType3
        Inherits TextType

    End Class

    ''' <summary>
    ''' SoupisPohledavekPodminenych binding of IdentifikacniCisloType; only the namespace separates
    ''' it from the suffix 4 class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1", TypeName:="IdentifikacniCisloType")>  _
    Public Class IdentifikacniCisloType2
        Inherits TextType

    End Class

    ''' <summary>
    ''' Cast11 binding of IdentifikacniCisloType, kept apart from the Cast12 class only by
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1", TypeName:="IdentifikacniCisloType")>  _
    Public Class IdentifikacniCisloType1
        Inherits TextType

    End Class

    ''' <summary>
    ''' Shares its schema name with its own base class, so the suffix 1 is what keeps the two CLR
    ''' names from clashing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1", TypeName:="TextType")>  _
    Public Class TextType1
        Inherits TextType

    End Class

    ''' <summary>
    ''' This and the following classes derive from FinancniCastkaType rather than TextType and all
    ''' sit in the AccountTypes namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1", TypeName:="DanPrijemOdvodyDodatecneType")>  _
    Public Class DanPrijemOdvodyDodatecneType1
        Inherits FinancniCastkaType

    End Class

    ''' <summary>
    ''' Adds nothing to FinancniCastkaType; serialized content is exactly that of the base.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1", TypeName:="DanPrijemTrida5Type")>  _
    Public Class DanPrijemTrida5Type1
        Inherits FinancniCastkaType

    End Class

    ''' <summary>
    ''' Another AccountTypes binding over FinancniCastkaType; the suffix 1 affects only the CLR
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1", TypeName:="MaterialProdanyType")>  _
    Public Class MaterialProdanyType1
        Inherits FinancniCastkaType

    End Class

    ''' <summary>
    ''' Last AccountTypes binding; its TypeName PapiryCenneProdaneType is what the serializer
    ''' matches.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1", TypeName:="PapiryCenneProdaneType")>  _
    Public Class PapiryCenneProdaneType1
        Inherits FinancniCastkaType

    End Class

End Namespace
