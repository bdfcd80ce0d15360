Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace Inbox

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(ZakazkaVerejnaCisloEvidencni1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class ZakazkaVerejnaCisloEvidencniType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(Ucel1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class UcelType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(SymbolVariabilni1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class SymbolVariabilniType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(SymbolSpecificky1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class SymbolSpecifickyType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(RezervacePolozkaText1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class RezervacePolozkaTextType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(RezervaceCislo1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class RezervaceCisloType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(Poznamka1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class PoznamkaType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(Popis1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class _PopisType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(OrganizaceInkasujiciUcetBankovniCislo1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class OrganizaceInkasujiciUcetBankovniCisloType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(OrganizaceInkasujiciUcetBankaKod1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class OrganizaceInkasujiciUcetBankaKodType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(JednotkaZaznamova1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class JednotkaZaznamovaType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(JednotkaUzemni1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class JednotkaUzemniType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(EdsSmvsDokladCislo1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class EdsSmvsDokladCisloType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(EdsSmvsAkce1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class EdsSmvsAkceType
        Inherits TextType

    End Class

    '''<remarks/>
    <Serializable(), _
     XmlInclude(GetType(DokladPuvodniCislo1Type)), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")> _
    Public Class DokladPuvodniCisloType
        Inherits TextType

    End Class

End Namespace
