Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox


    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class VykazPAPSouhrnCast8

        Private sloupec801Field() As Cast8RadekPlnyTypeRadek

        Private sloupec808Field() As Cast8RadekPlnyTypeRadek

        Private sloupec809Field() As Cast8RadekPlnyTypeRadek

        Private sloupec810Field() As Cast8RadekPlnyTypeRadek

        Private sloupec813Field() As Cast8RadekPlnyTypeRadek

        Private sloupec814Field() As Cast8RadekPlnyTypeRadek

        Private sloupec819Field() As Cast8RadekPlnyTypeRadek

        Private sloupec832Field() As Cast8RadekPlnyTypeRadek

        Private sloupec833Field() As Cast8RadekPlnyTypeRadek

        Private sloupec820Field() As Cast8RadekPlnyTypeRadek

        Private sloupec851Field() As Cast8RadekPlnyTypeRadek

        Private sloupec858Field() As Cast8RadekPlnyTypeRadek

        Private sloupec859Field() As Cast8RadekPlnyTypeRadek

        Private sloupec860Field() As Cast8RadekPlnyTypeRadek

        Private sloupec863Field() As Cast8RadekPlnyTypeRadek

        Private sloupec864Field() As Cast8RadekPlnyTypeRadek

        Private sloupec865Field() As Cast8RadekPlnyTypeRadek

        Private sloupec866Field() As Cast8RadekPlnyTypeRadek

        Private sloupec867Field() As Cast8RadekPlnyTypeRadek

        Private sloupec869Field() As Cast8RadekPlnyTypeRadek

        Private sloupec882Field() As Cast8RadekPlnyTypeRadek

        Private sloupec883Field() As Cast8RadekPlnyTypeRadek

        Private sloupec870Field() As Cast8RadekPlnyTypeRadek

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec801() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec801Field
            End Get
            Set
                Me.sloupec801Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec808() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec808Field
            End Get
            Set
                Me.sloupec808Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec809() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec809Field
            End Get
            Set
                Me.sloupec809Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec810() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec810Field
            End Get
            Set
                Me.sloupec810Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec813() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec813Field
            End Get
            Set
                Me.sloupec813Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec814() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec814Field
            End Get
            Set
                Me.sloupec814Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec819() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec819Field
            End Get
            Set
                Me.sloupec819Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec832() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec832Field
            End Get
            Set
                Me.sloupec832Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec833() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec833Field
            End Get
            Set
                Me.sloupec833Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec820() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec820Field
            End Get
            Set
                Me.sloupec820Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec851() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec851Field
            End Get
            Set
                Me.sloupec851Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec858() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec858Field
            End Get
            Set
                Me.sloupec858Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec859() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec859Field
            End Get
            Set
                Me.sloupec859Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec860() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec860Field
            End Get
            Set
                Me.sloupec860Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec863() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec863Field
            End Get
            Set
                Me.sloupec863Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec864() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec864Field
            End Get
            Set
                Me.sloupec864Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec865() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec865Field
            End Get
            Set
                Me.sloupec865Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec866() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec866Field
            End Get
            Set
                Me.sloupec866Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec867() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec867Field
            End Get
            Set
                Me.sloupec867Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec869() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec869Field
            End Get
            Set
                Me.sloupec869Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec882() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec882Field
            End Get
            Set
                Me.sloupec882Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec883() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec883Field
            End Get
            Set
                Me.sloupec883Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec870() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec870Field
            End Get
            Set
                Me.sloupec870Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast8RadekPlnyTypeRadek

        Private polozkaCisloField As Cast8PolozkaCisloPlnaType

        Private castkaField As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As Cast8PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast8PolozkaCisloPlnaType
        Inherits IdentifikatorType
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class VykazPAPSouhrnCast9

        Private sloupec908Field() As Cast9RadekPlnyTypeRadek

        Private sloupec909Field() As Cast9RadekPlnyTypeRadek

        Private sloupec918Field() As Cast9RadekPlnyTypeRadek

        Private sloupec919Field() As Cast9RadekPlnyTypeRadek

        Private sloupec933Field() As Cast9RadekPlnyTypeRadek

        Private sloupec920Field() As Cast9RadekPlnyTypeRadek

        Private sloupec958Field() As Cast9RadekPlnyTypeRadek

        Private sloupec959Field() As Cast9RadekPlnyTypeRadek

        Private sloupec968Field() As Cast9RadekPlnyTypeRadek

        Private sloupec969Field() As Cast9RadekPlnyTypeRadek

        Private sloupec983Field() As Cast9RadekPlnyTypeRadek

        Private sloupec970Field() As Cast9RadekPlnyTypeRadek

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec908() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec908Field
            End Get
            Set
                Me.sloupec908Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec909() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec909Field
            End Get
            Set
                Me.sloupec909Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec918() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec918Field
            End Get
            Set
                Me.sloupec918Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec919() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec919Field
            End Get
            Set
                Me.sloupec919Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec933() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec933Field
            End Get
            Set
                Me.sloupec933Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec920() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec920Field
            End Get
            Set
                Me.sloupec920Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec958() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec958Field
            End Get
            Set
                Me.sloupec958Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec959() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec959Field
            End Get
            Set
                Me.sloupec959Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec968() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec968Field
            End Get
            Set
                Me.sloupec968Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec969() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec969Field
            End Get
            Set
                Me.sloupec969Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec983() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec983Field
            End Get
            Set
                Me.sloupec983Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Sloupec970() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec970Field
            End Get
            Set
                Me.sloupec970Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast9RadekPlnyTypeRadek

        Private polozkaCisloField As Cast9PolozkaCisloPlnaType

        Private castkaField As FinancniCastkaType

        '''<remarks/>
        Public Property PolozkaCislo() As Cast9PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast9PolozkaCisloPlnaType
        Inherits IdentifikatorType
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")>  _
    Partial Public Class VykazPKPCast1

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private pocetZamestnancuField As PocetType

        Private zaverkaUcetniKonsolidovanaField As IndikatorXmlType

        Private cast1Field() As Cast1RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PocetZamestnancu() As PocetType
            Get
                Return Me.pocetZamestnancuField
            End Get
            Set
                Me.pocetZamestnancuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZaverkaUcetniKonsolidovana() As IndikatorXmlType
            Get
                Return Me.zaverkaUcetniKonsolidovanaField
            End Get
            Set
                Me.zaverkaUcetniKonsolidovanaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast1() As Cast1RadekType()
            Get
                Return Me.cast1Field
            End Get
            Set
                Me.cast1Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")>  _
    Partial Public Class VykazPKPCast2

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private cast2Field() As Cast2RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast2() As Cast2RadekType()
            Get
                Return Me.cast2Field
            End Get
            Set
                Me.cast2Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")>  _
    Partial Public Class VykazPKPCast3

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private cast3Field() As Cast3RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast3() As Cast3RadekType()
            Get
                Return Me.cast3Field
            End Get
            Set
                Me.cast3Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")>  _
    Partial Public Class VykazPKPCast4

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private cast4Field() As Cast4RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast4() As Cast4RadekType()
            Get
                Return Me.cast4Field
            End Get
            Set
                Me.cast4Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")>  _
    Partial Public Class VykazPKPCast5

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private cast5Field() As Cast5RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast5() As Cast5RadekType()
            Get
                Return Me.cast5Field
            End Get
            Set
                Me.cast5Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")>  _
    Partial Public Class VykazPKPCast6

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private cast6Field() As Cast6RadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazKonsolidacniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Cast6() As Cast6RadekType()
            Get
                Return Me.cast6Field
            End Get
            Set
                Me.cast6Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Partial Public Class PenezniTokyVlastniKapital

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private penezniTokyField() As PenezniTokyRadekType

        Private zmenyVlastnihoKapitaluField() As KapitalVlastniRadekType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property PenezniToky() As PenezniTokyRadekType()
            Get
                Return Me.penezniTokyField
            End Get
            Set
                Me.penezniTokyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property ZmenyVlastnihoKapitalu() As KapitalVlastniRadekType()
            Get
                Return Me.zmenyVlastnihoKapitaluField
            End Get
            Set
                Me.zmenyVlastnihoKapitaluField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Partial Public Class PenezniTokyVyhlaska503

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private penezniTokyField As PenezniToky1

        Private zmenyVlastnihoKapitaluField As ZmenyVlastnihoKapitalu1

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PenezniToky() As PenezniToky1
            Get
                Return Me.penezniTokyField
            End Get
            Set
                Me.penezniTokyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZmenyVlastnihoKapitalu() As ZmenyVlastnihoKapitalu1
            Get
                Return Me.zmenyVlastnihoKapitaluField
            End Get
            Set
                Me.zmenyVlastnihoKapitaluField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Partial Public Class PenezniToky1

        Private prostredkyPenezniStavPocatekSoucetField As prostredkyPenezniStavPocatekSoucetType

        Private castIField As castType

        Private castIIField As castType

        Private penezniProstredkyZmenaStavuCelkovaField As penezniProstredkyZmenaStavuCelkovaType

        Private penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField As penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetType

        '''<remarks/>
        Public Property ProstredkyPenezniStavPocatekSoucet() As prostredkyPenezniStavPocatekSoucetType
            Get
                Return Me.prostredkyPenezniStavPocatekSoucetField
            End Get
            Set
                Me.prostredkyPenezniStavPocatekSoucetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CastI() As castType
            Get
                Return Me.castIField
            End Get
            Set
                Me.castIField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CastII() As castType
            Get
                Return Me.castIIField
            End Get
            Set
                Me.castIIField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PenezniProstredkyZmenaStavuCelkova() As penezniProstredkyZmenaStavuCelkovaType
            Get
                Return Me.penezniProstredkyZmenaStavuCelkovaField
            End Get
            Set
                Me.penezniProstredkyZmenaStavuCelkovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PenezniProstredkyStavOkamzikSestaveniDenRozvahovySoucet() As penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetType
            Get
                Return Me.penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField
            End Get
            Set
                Me.penezniProstredkyStavOkamzikSestaveniDenRozvahovySoucetField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Partial Public Class ZmenyVlastnihoKapitalu1

        Private obdobiMinuleField As kapitalVlastniType

        Private stavZvyseniField As kapitalVlastniType

        Private stavSnizeniField As kapitalVlastniType

        Private obdobiBezneField As kapitalVlastniType

        '''<remarks/>
        Public Property ObdobiMinule() As kapitalVlastniType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StavZvyseni() As kapitalVlastniType
            Get
                Return Me.stavZvyseniField
            End Get
            Set
                Me.stavZvyseniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StavSnizeni() As kapitalVlastniType
            Get
                Return Me.stavSnizeniField
            End Get
            Set
                Me.stavSnizeniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ObdobiBezne() As kapitalVlastniType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Rozvaha:v1")>  _
    Partial Public Class Rozvaha

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private aktivaField() As RadekAktivaType

        Private pasivaField() As RadekPasivaType

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Aktiva() As RadekAktivaType()
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>
        Public Property Pasiva() As RadekPasivaType()
            Get
                Return Me.pasivaField
            End Get
            Set
                Me.pasivaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Partial Public Class RozvahaVyhlaska503

        Private vykazHlavickaField As VykazUcetniHlavickaType

        Private aktivaField As RozvahaVyhlaska503Aktiva

        Private pasivaField As RozvahaVyhlaska503Pasiva

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Aktiva() As RozvahaVyhlaska503Aktiva
            Get
                Return Me.aktivaField
            End Get
            Set
                Me.aktivaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Pasiva() As RozvahaVyhlaska503Pasiva
            Get
                Return Me.pasivaField
            End Get
            Set
                Me.pasivaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")>  _
    Partial Public Class RozvahaVyhlaska503Aktiva

        Private obdobiMinuleField As aktivaType

        Private vyseHrubaField As aktivaType

        Private upravaField As aktivaType

        Private vyseCistaField As aktivaType

        '''<remarks/>
        Public Property ObdobiMinule() As aktivaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VyseHruba() As aktivaType
            Get
                Return Me.vyseHrubaField
            End Get
            Set
                Me.vyseHrubaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Uprava() As aktivaType
            Get
                Return Me.upravaField
            End Get
            Set
                Me.upravaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VyseCista() As aktivaType
            Get
                Return Me.vyseCistaField
            End Get
            Set
                Me.vyseCistaField = value
            End Set
        End Property
    End Class

End Namespace
