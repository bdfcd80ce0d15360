' Groups the items of one statement block into a flat set of 32 optional child elements for XML
' serialization. Each property only stores and returns its field, with no totals, checks or
' defaults. KapitalVlastniSoucet is therefore a stored value, not computed from the other items,
' and callers must keep it consistent. The serializer writes elements in declaration order and
' omits any left Nothing. Five of them go into the statement-types namespace, and the rest use the
' class's own namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Partial Public Class kapitalVlastniType
        
        ''' <summary>
        ''' Independent of every field below: changing an item never updates this total.
        ''' </summary>
        Private kapitalVlastniSoucetField As KapitalVlastniSoucetType
        
        ''' <summary>
        ''' Like the total, this and the next field back properties written in the statement-types
        ''' namespace rather than the class namespace.
        ''' </summary>
        Private jednotkaUcetniJmeniPolozkyUpravujiciField As JednotkaUcetniJmeniPolozkyUpravujiciType
        
        Private jednotkaUcetniJmeniField As JednotkaUcetniJmeniType
        
        ''' <summary>
        ''' From here through opravyObdobiPredchoziUcetniField, all properties carry no Namespace
        ''' override, so their elements take the namespace of kapitalVlastniType.
        ''' </summary>
        Private jmeniPrislusnostHospodareniMajetekStatniField As JmeniPrislusnostHospodareniMajetekStatniType
        
        Private jmeniMajetekSverenyPrispevkoveOrganizaciField As JmeniMajetekSverenyPrispevkoveOrganizaciType
        
        Private jmeniPrevodyBezuplatneField As JmeniPrevodyBezuplatneType
        
        Private jmeniTransferyInvesticniField As JmeniTransferyInvesticniType
        
        ''' <summary>
        ''' Serializable lets formatters store these private fields by name, so renaming a field
        ''' breaks data already serialized that way.
        ''' </summary>
        Private jmeniDaryField As JmeniDaryType
        
        Private jmeniOstatniField As JmeniOstatniType
        
        ''' <summary>
        ''' FondPrivatizace sits between the Jmeni group and the transfer group, and the XML keeps
        ''' that position.
        ''' </summary>
        Private fondPrivatizaceField As FondPrivatizaceType
        
        Private majetekDlouhodobyTransferyPorizeniField As MajetekDlouhodobyTransferyPorizeniType
        
        Private transferyMajetekSverenyPrispevkoveOrganizaciField As TransferyMajetekSverenyPrispevkoveOrganizaciType
        
        Private transferyPrevodyBezuplatneField As TransferyPrevodyBezuplatneType
        
        ''' <summary>
        ''' The doubled word in the name is kept in the element name TransferyTransferyInvesticni,
        ''' because element names come from property names.
        ''' </summary>
        Private transferyTransferyInvesticniField As TransferyTransferyInvesticniType
        
        Private transferyDaryField As TransferyDaryType
        
        Private transferyInvesticniSnizeniField As TransferyInvesticniSnizeniType
        
        ''' <summary>
        ''' Each Ostatni field (Jmeni, Transfery, OcenovaciRozdily) is a separate element, and
        ''' setting one does not fill the others.
        ''' </summary>
        Private transferyOstatniField As TransferyOstatniType
        
        Private rozdilyKurzoveField As RozdilyKurzoveType
        
        ''' <summary>
        ''' RozdilyOcenovaci and the later OcenovaciRozdily properties are distinct elements despite
        ''' similar names, and nothing links their values.
        ''' </summary>
        Private rozdilyOcenovaciField As RozdilyOcenovaciType
        
        Private pohledavkyPolozkyOpravneField As PohledavkyPolozkyOpravneType
        
        Private odpisyField As OdpisyType
        
        Private ocenovaciRozdilyOstatniField As OcenovaciRozdilyOstatniType
        
        Private ocenovaciRozdilyJineField As OcenovaciRozdilyJineType
        
        Private ocenovaciRozdilyPapiryCenneField As OcenovaciRozdilyPapiryCenneType
        
        Private ocenovaciRozdilyMajetekProdejField As OcenovaciRozdilyMajetekProdejType
        
        Private ocenovaciRozdilyJineOstatniField As OcenovaciRozdilyJineOstatniType
        
        ''' <summary>
        ''' The three Opravy fields are separate elements written in this order; none is derived
        ''' from another.
        ''' </summary>
        Private opravyObdobiMinulaField As OpravyObdobiMinulaType
        
        Private opravyObdobiMinulaUcetniField As OpravyObdobiMinulaUcetniType
        
        Private opravyObdobiPredchoziUcetniField As OpravyObdobiPredchoziUcetniType
        
        Private jednotkaUcetniFondyField As JednotkaUcetniFondyType
        
        ''' <summary>
        ''' The field type is VysledekHospodareniType1, while the element name stays
        ''' VysledekHospodareni, taken from the property.
        ''' </summary>
        Private vysledekHospodareniField As VysledekHospodareniType1
        
        ''' <summary>
        ''' Last element written, so adding properties after this one leaves the output before it
        ''' unchanged.
        ''' </summary>
        Private prijemVydejHospodareniRozpoctoveField As PrijemVydejHospodareniRozpoctoveType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property KapitalVlastniSoucet() As KapitalVlastniSoucetType
            Get
                ' Returns exactly what was last set. After deserialization it holds whatever the
                ' KapitalVlastniSoucet element contained, with no check against the item elements.
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                ' Assigning Nothing removes the KapitalVlastniSoucet element from the next
                ' serialized output.
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property JednotkaUcetniJmeniPolozkyUpravujici() As JednotkaUcetniJmeniPolozkyUpravujiciType
            Get
                ' No ElementName is given, so the element name equals the property name, and
                ' renaming the property renames the XML element.
                Return Me.jednotkaUcetniJmeniPolozkyUpravujiciField
            End Get
            Set
                Me.jednotkaUcetniJmeniPolozkyUpravujiciField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property JednotkaUcetniJmeni() As JednotkaUcetniJmeniType
            Get
                Return Me.jednotkaUcetniJmeniField
            End Get
            Set
                ' Stores the value as given. The serializer does the namespace placement at write
                ' time, not this setter.
                Me.jednotkaUcetniJmeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniPrislusnostHospodareniMajetekStatni() As JmeniPrislusnostHospodareniMajetekStatniType
            Get
                ' Unlike the three properties above, this one has no Namespace override. Moving a
                ' property between the two groups means adding or removing the attribute.
                Return Me.jmeniPrislusnostHospodareniMajetekStatniField
            End Get
            Set
                Me.jmeniPrislusnostHospodareniMajetekStatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniMajetekSverenyPrispevkoveOrganizaci() As JmeniMajetekSverenyPrispevkoveOrganizaciType
            Get
                Return Me.jmeniMajetekSverenyPrispevkoveOrganizaciField
            End Get
            Set
                Me.jmeniMajetekSverenyPrispevkoveOrganizaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniPrevodyBezuplatne() As JmeniPrevodyBezuplatneType
            Get
                Return Me.jmeniPrevodyBezuplatneField
            End Get
            Set
                Me.jmeniPrevodyBezuplatneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniTransferyInvesticni() As JmeniTransferyInvesticniType
            Get
                Return Me.jmeniTransferyInvesticniField
            End Get
            Set
                Me.jmeniTransferyInvesticniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniDary() As JmeniDaryType
            Get
                ' On reading, a missing JmeniDary element leaves this Nothing rather than an empty
                ' instance.
                Return Me.jmeniDaryField
            End Get
            Set
                Me.jmeniDaryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniOstatni() As JmeniOstatniType
            Get
                Return Me.jmeniOstatniField
            End Get
            Set
                Me.jmeniOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FondPrivatizace() As FondPrivatizaceType
            Get
                Return Me.fondPrivatizaceField
            End Get
            Set
                Me.fondPrivatizaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MajetekDlouhodobyTransferyPorizeni() As MajetekDlouhodobyTransferyPorizeniType
            Get
                ' First of the transfer-related elements; its position follows FondPrivatizace in
                ' the output.
                Return Me.majetekDlouhodobyTransferyPorizeniField
            End Get
            Set
                Me.majetekDlouhodobyTransferyPorizeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyMajetekSverenyPrispevkoveOrganizaci() As TransferyMajetekSverenyPrispevkoveOrganizaciType
            Get
                Return Me.transferyMajetekSverenyPrispevkoveOrganizaciField
            End Get
            Set
                Me.transferyMajetekSverenyPrispevkoveOrganizaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyPrevodyBezuplatne() As TransferyPrevodyBezuplatneType
            Get
                Return Me.transferyPrevodyBezuplatneField
            End Get
            Set
                Me.transferyPrevodyBezuplatneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyTransferyInvesticni() As TransferyTransferyInvesticniType
            Get
                Return Me.transferyTransferyInvesticniField
            End Get
            Set
                Me.transferyTransferyInvesticniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyDary() As TransferyDaryType
            Get
                Return Me.transferyDaryField
            End Get
            Set
                Me.transferyDaryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyInvesticniSnizeni() As TransferyInvesticniSnizeniType
            Get
                ' Reads back only what was stored; no relation to the other Transfery values is
                ' enforced.
                Return Me.transferyInvesticniSnizeniField
            End Get
            Set
                Me.transferyInvesticniSnizeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferyOstatni() As TransferyOstatniType
            Get
                Return Me.transferyOstatniField
            End Get
            Set
                Me.transferyOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozdilyKurzove() As RozdilyKurzoveType
            Get
                ' A property left Nothing is simply skipped, so absent items and items with no
                ' value cannot be told apart here.
                Return Me.rozdilyKurzoveField
            End Get
            Set
                Me.rozdilyKurzoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozdilyOcenovaci() As RozdilyOcenovaciType
            Get
                Return Me.rozdilyOcenovaciField
            End Get
            Set
                Me.rozdilyOcenovaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PohledavkyPolozkyOpravne() As PohledavkyPolozkyOpravneType
            Get
                Return Me.pohledavkyPolozkyOpravneField
            End Get
            Set
                Me.pohledavkyPolozkyOpravneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Odpisy() As OdpisyType
            Get
                ' Odpisy closes the run started by RozdilyKurzove and is followed by the
                ' OcenovaciRozdily elements.
                Return Me.odpisyField
            End Get
            Set
                Me.odpisyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OcenovaciRozdilyOstatni() As OcenovaciRozdilyOstatniType
            Get
                Return Me.ocenovaciRozdilyOstatniField
            End Get
            Set
                Me.ocenovaciRozdilyOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OcenovaciRozdilyJine() As OcenovaciRozdilyJineType
            Get
                Return Me.ocenovaciRozdilyJineField
            End Get
            Set
                Me.ocenovaciRozdilyJineField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OcenovaciRozdilyPapiryCenne() As OcenovaciRozdilyPapiryCenneType
            Get
                Return Me.ocenovaciRozdilyPapiryCenneField
            End Get
            Set
                Me.ocenovaciRozdilyPapiryCenneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OcenovaciRozdilyMajetekProdej() As OcenovaciRozdilyMajetekProdejType
            Get
                ' The serializer reads elements in the declared sequence, so input with this
                ' element elsewhere may not bind as expected.
                Return Me.ocenovaciRozdilyMajetekProdejField
            End Get
            Set
                Me.ocenovaciRozdilyMajetekProdejField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OcenovaciRozdilyJineOstatni() As OcenovaciRozdilyJineOstatniType
            Get
                Return Me.ocenovaciRozdilyJineOstatniField
            End Get
            Set
                Me.ocenovaciRozdilyJineOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OpravyObdobiMinula() As OpravyObdobiMinulaType
            Get
                Return Me.opravyObdobiMinulaField
            End Get
            Set
                Me.opravyObdobiMinulaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OpravyObdobiMinulaUcetni() As OpravyObdobiMinulaUcetniType
            Get
                Return Me.opravyObdobiMinulaUcetniField
            End Get
            Set
                Me.opravyObdobiMinulaUcetniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OpravyObdobiPredchoziUcetni() As OpravyObdobiPredchoziUcetniType
            Get
                ' Last of the properties in the class's own namespace; the next two return to the
                ' statement-types namespace.
                Return Me.opravyObdobiPredchoziUcetniField
            End Get
            Set
                Me.opravyObdobiPredchoziUcetniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property JednotkaUcetniFondy() As JednotkaUcetniFondyType
            Get
                ' Namespace override again: JednotkaUcetniFondy is written in the statement-types
                ' namespace like the first three elements.
                Return Me.jednotkaUcetniFondyField
            End Get
            Set
                Me.jednotkaUcetniFondyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareni() As VysledekHospodareniType1
            Get
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrijemVydejHospodareniRozpoctove() As PrijemVydejHospodareniRozpoctoveType
            Get
                ' DebuggerStepThrough makes the debugger step over these accessors, so breakpoints
                ' belong in the calling code.
                Return Me.prijemVydejHospodareniRozpoctoveField
            End Get
            Set
                ' Setting this never changes any other property; each field here is independent
                ' state.
                Me.prijemVydejHospodareniRozpoctoveField = value
            End Set
        End Property
    End Class
End Namespace
