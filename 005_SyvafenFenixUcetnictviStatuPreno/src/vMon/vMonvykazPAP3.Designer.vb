Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace vMon

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast7RadekPlnyTypeRadek
        
        Private polozkaCisloField As Cast7PolozkaCisloPlnaType
        
        Private castkaField As FinancniCastkaType
        
        Public Property PolozkaCislo() As Cast7PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast7PolozkaCisloPlnaType
        Inherits IdentifikatorType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class VykazPAPSouhrnCast8
        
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec801() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec801Field
            End Get
            Set
                Me.sloupec801Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec808() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec808Field
            End Get
            Set
                Me.sloupec808Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec809() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec809Field
            End Get
            Set
                Me.sloupec809Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec810() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec810Field
            End Get
            Set
                Me.sloupec810Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec813() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec813Field
            End Get
            Set
                Me.sloupec813Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec814() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec814Field
            End Get
            Set
                Me.sloupec814Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec819() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec819Field
            End Get
            Set
                Me.sloupec819Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec832() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec832Field
            End Get
            Set
                Me.sloupec832Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec833() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec833Field
            End Get
            Set
                Me.sloupec833Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec820() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec820Field
            End Get
            Set
                Me.sloupec820Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec851() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec851Field
            End Get
            Set
                Me.sloupec851Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec858() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec858Field
            End Get
            Set
                Me.sloupec858Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec859() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec859Field
            End Get
            Set
                Me.sloupec859Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec860() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec860Field
            End Get
            Set
                Me.sloupec860Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec863() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec863Field
            End Get
            Set
                Me.sloupec863Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec864() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec864Field
            End Get
            Set
                Me.sloupec864Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec865() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec865Field
            End Get
            Set
                Me.sloupec865Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec866() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec866Field
            End Get
            Set
                Me.sloupec866Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec867() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec867Field
            End Get
            Set
                Me.sloupec867Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec869() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec869Field
            End Get
            Set
                Me.sloupec869Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec882() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec882Field
            End Get
            Set
                Me.sloupec882Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec883() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec883Field
            End Get
            Set
                Me.sloupec883Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec870() As Cast8RadekPlnyTypeRadek()
            Get
                Return Me.sloupec870Field
            End Get
            Set
                Me.sloupec870Field = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast8RadekPlnyTypeRadek
        
        Private polozkaCisloField As Cast8PolozkaCisloPlnaType
        
        Private castkaField As FinancniCastkaType
        
        Public Property PolozkaCislo() As Cast8PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast8PolozkaCisloPlnaType
        Inherits IdentifikatorType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class VykazPAPSouhrnCast9
        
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec908() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec908Field
            End Get
            Set
                Me.sloupec908Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec909() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec909Field
            End Get
            Set
                Me.sloupec909Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec918() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec918Field
            End Get
            Set
                Me.sloupec918Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec919() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec919Field
            End Get
            Set
                Me.sloupec919Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec933() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec933Field
            End Get
            Set
                Me.sloupec933Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec920() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec920Field
            End Get
            Set
                Me.sloupec920Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec958() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec958Field
            End Get
            Set
                Me.sloupec958Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec959() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec959Field
            End Get
            Set
                Me.sloupec959Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec968() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec968Field
            End Get
            Set
                Me.sloupec968Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec969() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec969Field
            End Get
            Set
                Me.sloupec969Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec983() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec983Field
            End Get
            Set
                Me.sloupec983Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec970() As Cast9RadekPlnyTypeRadek()
            Get
                Return Me.sloupec970Field
            End Get
            Set
                Me.sloupec970Field = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast9RadekPlnyTypeRadek
        
        Private polozkaCisloField As Cast9PolozkaCisloPlnaType
        
        Private castkaField As FinancniCastkaType
        
        Public Property PolozkaCislo() As Cast9PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class Cast9PolozkaCisloPlnaType
        Inherits IdentifikatorType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Public Class PenezniTokyVlastniKapital
        
        Private vykazHlavickaField As VykazHlavickaType
        
        Private penezniTokyField As PenezniToky
        
        Private zmenyVlastnihoKapitaluField As ZmenyVlastnihoKapitalu
        
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        Public Property PenezniToky() As PenezniToky
            Get
                Return Me.penezniTokyField
            End Get
            Set
                Me.penezniTokyField = value
            End Set
        End Property
        
        Public Property ZmenyVlastnihoKapitalu() As ZmenyVlastnihoKapitalu
            Get
                Return Me.zmenyVlastnihoKapitaluField
            End Get
            Set
                Me.zmenyVlastnihoKapitaluField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Public Class PenezniToky
        
        Private prostredkyPenezniStavField As ProstredkyPenezniStavType
        
        Private cinnostProvozniPenezniTokySoucetField As CinnostProvozniPenezniTokySoucetType
        
        Private vysledekHospodareniField As VysledekHospodareniType
        
        Private upravySoucetField As UpravySoucetType
        
        Private majetekDlouhodobyOdpisyField As MajetekDlouhodobyOdpisyType
        
        Private polozkyOpravneZmenaStavuField As PolozkyOpravneZmenaStavuType
        
        Private rezervyZmenaStavuField As RezervyZmenaStavuType
        
        Private majetekDlouhodobyProdejField As MajetekDlouhodobyProdejType
        
        Private vynosyDividendyPodilyField As VynosyDividendyPodilyType
        
        Private upravyOstatniField As UpravyOstatniType
        
        Private aktivaObeznaPenezniTokySoucetField As AktivaObeznaPenezniTokySoucetType
        
        Private pohledavkyKratkodobeZmenaStavuField As PohledavkyKratkodobeZmenaStavuType
        
        Private zavazkyKratkodobeZmenaStavuField As ZavazkyKratkodobeZmenaStavuType
        
        Private zasobyZmenaStavuField As ZasobyZmenaStavuType
        
        Private majetekFinancniKratkodobyZmenaStavuField As MajetekFinancniKratkodobyZmenaStavuType
        
        Private danPrijmyZaplacenaField As DanPrijmyZaplacenaType
        
        Private dividendyPrijateField As DividendyPrijateType
        
        Private aktivaDlouhodobaPenezniTokySoucetField As AktivaDlouhodobaPenezniTokySoucetType
        
        Private aktivaDlouhodobaVydajeNaPorizeniField As AktivaDlouhodobaVydajeNaPorizeniType
        
        Private aktivaDlouhodobaPrijmyZProdejeSoucetField As AktivaDlouhodobaPrijmyZProdejeSoucetType
        
        Private majetekStatniPrivatizacePrijmyField As MajetekStatniPrivatizacePrijmyType
        
        Private fondPozemkovyPrijmyField As FondPozemkovyPrijmyType
        
        Private majetekDlouhodobyPrijmyField As MajetekDlouhodobyPrijmyType
        
        Private aktivaDlouhodobaOstatniPrijmyField As AktivaDlouhodobaOstatniPrijmyType
        
        Private aktivaDlouhodobaOstatniPenezniTokyField As AktivaDlouhodobaOstatniPenezniTokyType
        
        Private kapitalVlastniPenezniTokySoucetField As KapitalVlastniPenezniTokySoucetType
        
        Private kapitalVlastniZmenaField As KapitalVlastniZmenaType
        
        Private zavazkyDlouhodobeZmenaField As ZavazkyDlouhodobeZmenaType
        
        Private pohledavkyDlouhodobeStavZmenaField As PohledavkyDlouhodobeStavZmenaType
        
        Private prostredkyPenezniZmenaStavuCelkovaSoucetField As ProstredkyPenezniZmenaStavuCelkovaSoucetType
        
        Private prijemVydejHospodareniRozpoctoveField As PrijemVydejHospodareniRozpoctoveType
        
        Private prostredkyPenezniStavDenRozvahovyField As ProstredkyPenezniStavDenRozvahovyType
        
        Public Property ProstredkyPenezniStav() As ProstredkyPenezniStavType
            Get
                Return Me.prostredkyPenezniStavField
            End Get
            Set
                Me.prostredkyPenezniStavField = value
            End Set
        End Property
        
        Public Property CinnostProvozniPenezniTokySoucet() As CinnostProvozniPenezniTokySoucetType
            Get
                Return Me.cinnostProvozniPenezniTokySoucetField
            End Get
            Set
                Me.cinnostProvozniPenezniTokySoucetField = value
            End Set
        End Property
        
        Public Property VysledekHospodareni() As VysledekHospodareniType
            Get
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
        
        Public Property UpravySoucet() As UpravySoucetType
            Get
                Return Me.upravySoucetField
            End Get
            Set
                Me.upravySoucetField = value
            End Set
        End Property
        
        Public Property MajetekDlouhodobyOdpisy() As MajetekDlouhodobyOdpisyType
            Get
                Return Me.majetekDlouhodobyOdpisyField
            End Get
            Set
                Me.majetekDlouhodobyOdpisyField = value
            End Set
        End Property
        
        Public Property PolozkyOpravneZmenaStavu() As PolozkyOpravneZmenaStavuType
            Get
                Return Me.polozkyOpravneZmenaStavuField
            End Get
            Set
                Me.polozkyOpravneZmenaStavuField = value
            End Set
        End Property
        
        Public Property RezervyZmenaStavu() As RezervyZmenaStavuType
            Get
                Return Me.rezervyZmenaStavuField
            End Get
            Set
                Me.rezervyZmenaStavuField = value
            End Set
        End Property
        
        Public Property MajetekDlouhodobyProdej() As MajetekDlouhodobyProdejType
            Get
                Return Me.majetekDlouhodobyProdejField
            End Get
            Set
                Me.majetekDlouhodobyProdejField = value
            End Set
        End Property
        
        Public Property VynosyDividendyPodily() As VynosyDividendyPodilyType
            Get
                Return Me.vynosyDividendyPodilyField
            End Get
            Set
                Me.vynosyDividendyPodilyField = value
            End Set
        End Property
        
        Public Property UpravyOstatni() As UpravyOstatniType
            Get
                Return Me.upravyOstatniField
            End Get
            Set
                Me.upravyOstatniField = value
            End Set
        End Property
        
        Public Property AktivaObeznaPenezniTokySoucet() As AktivaObeznaPenezniTokySoucetType
            Get
                Return Me.aktivaObeznaPenezniTokySoucetField
            End Get
            Set
                Me.aktivaObeznaPenezniTokySoucetField = value
            End Set
        End Property
        
        Public Property PohledavkyKratkodobeZmenaStavu() As PohledavkyKratkodobeZmenaStavuType
            Get
                Return Me.pohledavkyKratkodobeZmenaStavuField
            End Get
            Set
                Me.pohledavkyKratkodobeZmenaStavuField = value
            End Set
        End Property
        
        Public Property ZavazkyKratkodobeZmenaStavu() As ZavazkyKratkodobeZmenaStavuType
            Get
                Return Me.zavazkyKratkodobeZmenaStavuField
            End Get
            Set
                Me.zavazkyKratkodobeZmenaStavuField = value
            End Set
        End Property
        
        Public Property ZasobyZmenaStavu() As ZasobyZmenaStavuType
            Get
                Return Me.zasobyZmenaStavuField
            End Get
            Set
                Me.zasobyZmenaStavuField = value
            End Set
        End Property
        
        Public Property MajetekFinancniKratkodobyZmenaStavu() As MajetekFinancniKratkodobyZmenaStavuType
            Get
                Return Me.majetekFinancniKratkodobyZmenaStavuField
            End Get
            Set
                Me.majetekFinancniKratkodobyZmenaStavuField = value
            End Set
        End Property
        
        Public Property DanPrijmyZaplacena() As DanPrijmyZaplacenaType
            Get
                Return Me.danPrijmyZaplacenaField
            End Get
            Set
                Me.danPrijmyZaplacenaField = value
            End Set
        End Property
        
        Public Property DividendyPrijate() As DividendyPrijateType
            Get
                Return Me.dividendyPrijateField
            End Get
            Set
                Me.dividendyPrijateField = value
            End Set
        End Property
        
        Public Property AktivaDlouhodobaPenezniTokySoucet() As AktivaDlouhodobaPenezniTokySoucetType
            Get
                Return Me.aktivaDlouhodobaPenezniTokySoucetField
            End Get
            Set
                Me.aktivaDlouhodobaPenezniTokySoucetField = value
            End Set
        End Property
        
        Public Property AktivaDlouhodobaVydajeNaPorizeni() As AktivaDlouhodobaVydajeNaPorizeniType
            Get
                Return Me.aktivaDlouhodobaVydajeNaPorizeniField
            End Get
            Set
                Me.aktivaDlouhodobaVydajeNaPorizeniField = value
            End Set
        End Property
        
        Public Property AktivaDlouhodobaPrijmyZProdejeSoucet() As AktivaDlouhodobaPrijmyZProdejeSoucetType
            Get
                Return Me.aktivaDlouhodobaPrijmyZProdejeSoucetField
            End Get
            Set
                Me.aktivaDlouhodobaPrijmyZProdejeSoucetField = value
            End Set
        End Property
        
        Public Property MajetekStatniPrivatizacePrijmy() As MajetekStatniPrivatizacePrijmyType
            Get
                Return Me.majetekStatniPrivatizacePrijmyField
            End Get
            Set
                Me.majetekStatniPrivatizacePrijmyField = value
            End Set
        End Property
        
        Public Property FondPozemkovyPrijmy() As FondPozemkovyPrijmyType
            Get
                Return Me.fondPozemkovyPrijmyField
            End Get
            Set
                Me.fondPozemkovyPrijmyField = value
            End Set
        End Property
        
        Public Property MajetekDlouhodobyPrijmy() As MajetekDlouhodobyPrijmyType
            Get
                Return Me.majetekDlouhodobyPrijmyField
            End Get
            Set
                Me.majetekDlouhodobyPrijmyField = value
            End Set
        End Property
        
        Public Property AktivaDlouhodobaOstatniPrijmy() As AktivaDlouhodobaOstatniPrijmyType
            Get
                Return Me.aktivaDlouhodobaOstatniPrijmyField
            End Get
            Set
                Me.aktivaDlouhodobaOstatniPrijmyField = value
            End Set
        End Property
        
        Public Property AktivaDlouhodobaOstatniPenezniToky() As AktivaDlouhodobaOstatniPenezniTokyType
            Get
                Return Me.aktivaDlouhodobaOstatniPenezniTokyField
            End Get
            Set
                Me.aktivaDlouhodobaOstatniPenezniTokyField = value
            End Set
        End Property
        
        Public Property KapitalVlastniPenezniTokySoucet() As KapitalVlastniPenezniTokySoucetType
            Get
                Return Me.kapitalVlastniPenezniTokySoucetField
            End Get
            Set
                Me.kapitalVlastniPenezniTokySoucetField = value
            End Set
        End Property
        
        Public Property KapitalVlastniZmena() As KapitalVlastniZmenaType
            Get
                Return Me.kapitalVlastniZmenaField
            End Get
            Set
                Me.kapitalVlastniZmenaField = value
            End Set
        End Property
        
        Public Property ZavazkyDlouhodobeZmena() As ZavazkyDlouhodobeZmenaType
            Get
                Return Me.zavazkyDlouhodobeZmenaField
            End Get
            Set
                Me.zavazkyDlouhodobeZmenaField = value
            End Set
        End Property
        
        Public Property PohledavkyDlouhodobeStavZmena() As PohledavkyDlouhodobeStavZmenaType
            Get
                Return Me.pohledavkyDlouhodobeStavZmenaField
            End Get
            Set
                Me.pohledavkyDlouhodobeStavZmenaField = value
            End Set
        End Property
        
        Public Property ProstredkyPenezniZmenaStavuCelkovaSoucet() As ProstredkyPenezniZmenaStavuCelkovaSoucetType
            Get
                Return Me.prostredkyPenezniZmenaStavuCelkovaSoucetField
            End Get
            Set
                Me.prostredkyPenezniZmenaStavuCelkovaSoucetField = value
            End Set
        End Property
        
        Public Property PrijemVydejHospodareniRozpoctove() As PrijemVydejHospodareniRozpoctoveType
            Get
                Return Me.prijemVydejHospodareniRozpoctoveField
            End Get
            Set
                Me.prijemVydejHospodareniRozpoctoveField = value
            End Set
        End Property
        
        Public Property ProstredkyPenezniStavDenRozvahovy() As ProstredkyPenezniStavDenRozvahovyType
            Get
                Return Me.prostredkyPenezniStavDenRozvahovyField
            End Get
            Set
                Me.prostredkyPenezniStavDenRozvahovyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Public Class ZmenyVlastnihoKapitalu
        
        Private obdobiMinuleField As kapitalVlastniType
        
        Private stavZvyseniField As kapitalVlastniType
        
        Private stavSnizeniField As kapitalVlastniType
        
        Private obdobiBezneField As kapitalVlastniType
        
        Public Property ObdobiMinule() As kapitalVlastniType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        Public Property StavZvyseni() As kapitalVlastniType
            Get
                Return Me.stavZvyseniField
            End Get
            Set
                Me.stavZvyseniField = value
            End Set
        End Property
        
        Public Property StavSnizeni() As kapitalVlastniType
            Get
                Return Me.stavSnizeniField
            End Get
            Set
                Me.stavSnizeniField = value
            End Set
        End Property
        
        Public Property ObdobiBezne() As kapitalVlastniType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Public Class PenezniTokyVyhlaska503
        
        Private vykazHlavickaField As VykazHlavickaType
        
        Private penezniTokyField As PenezniToky1
        
        Private zmenyVlastnihoKapitaluField As ZmenyVlastnihoKapitalu1
        
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        Public Property PenezniToky() As PenezniToky1
            Get
                Return Me.penezniTokyField
            End Get
            Set
                Me.penezniTokyField = value
            End Set
        End Property
        
        Public Property ZmenyVlastnihoKapitalu() As ZmenyVlastnihoKapitalu1
            Get
                Return Me.zmenyVlastnihoKapitaluField
            End Get
            Set
                Me.zmenyVlastnihoKapitaluField = value
            End Set
        End Property
    End Class
    
End Namespace
