' Declares the XML-serializable classes for Risre messages, all bound to the
' urn:cz:mfcr:iissp:schemas:Risre:v1 namespace, for XmlSerializer to read and write.
' RisreZpravaType is the envelope: its single Item holds one payload object, and the class of that
' object fixes which of nine element names appears in the XML. Payloads nest from header classes
' down to repeated Polozka line items and then to leaf types such as KapitolaType or CastkaType.
' Some classes build their child objects in a constructor, so a fresh instance starts with
' non-null children. Others have no constructor and leave every member Nothing until it is set. No
' class holds logic beyond plain get and set, so correctness rests on the attribute mappings and
' on which members a caller fills.
Imports System.Xml.Serialization



Namespace Inbox


    ''' <summary>
    ''' The XmlType namespace is the namespace the serializer uses for this type and for the
    ''' elements its members produce, so every class in this file must keep the same string, or
    ''' elements would no longer match between sender and receiver.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RisreZpravaType

        ''' <summary>
        ''' Holds the one payload of the message as Object, because the schema allows a choice of
        ''' element kinds here. Each of the nine listed classes maps to exactly one element name, so
        ''' the serializer can go from the runtime type to a name and back without ambiguity. An
        ''' object of any unlisted class makes serialization fail with an InvalidOperationException.
        ''' Nothing here means no payload element is written.
        ''' </summary>
        Private itemField As Object

        '''<remarks/>
        <Xml.Serialization.XmlElementAttribute("Rezervace", GetType(RezervaceType)), _
         Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", GetType(RezervaceOdpovedType)), _
         Xml.Serialization.XmlElementAttribute("RezervaceZmena", GetType(RezervaceZmenaType)), _
         Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", GetType(RezervaceZmenaOdpovedType)), _
         Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", GetType(RozpoctoveOpatreniType)), _
         Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", GetType(RozpoctoveOpatreniIdentifikaceType)), _
         Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", GetType(RozpoctoveOpatreniOdpovedType)), _
         Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", GetType(RozpoctoveOpatreniVypisType)), _
         Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", GetType(ZpracovaniHlaseniType))> _
        Public Property Item() As Object
            Get
                ' After deserialization the caller must test the runtime type, for example with
                ' TypeOf Item Is RozpoctoveOpatreniOdpovedType, to learn which element arrived.
                ' For example, a RozpoctoveOpatreniDotaz element comes back as a
                ' RozpoctoveOpatreniIdentifikaceType, and a ZpracovaniChyba element comes back as
                ' a ZpracovaniHlaseniType, not as a class named after the element.
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                ' No check is done on assignment. An unsupported class is only rejected later,
                ' when the serializer writes the message, so the error surfaces away from the line
                ' that set it.
                Me.itemField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RozpoctoveOpatreniIdentifikaceType

        ''' <summary>
        ''' Three-part key of a budget measure, made of Kapitola, Rok and RozpoctoveOpatreniCislo.
        ''' It travels inside the envelope under the element name RozpoctoveOpatreniDotaz. The same
        ''' three members, in the same order, open DokladRozpoctovyType and
        ''' DokladRozpoctovyStavType, so a key read from either of those can be copied here member
        ''' by member.
        ''' </summary>
        Private kapitolaField As KapitolaType

        Private rokField As RokType1

        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType

        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set(ByVal value As KapitolaType)
                ' Assigning Nothing discards the constructor's default instance, and a Nothing
                ' member produces no Kapitola element when serialized.
                Me.kapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Rok() As RokType1
            Get
                Return Me.rokField
            End Get
            Set(ByVal value As RokType1)
                Me.rokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set(ByVal value As RozpoctoveOpatreniCisloType)
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Pre-creates all three parts, so a caller can fill the nested values right after New
        ''' without first checking for Nothing. XmlSerializer also runs this parameterless
        ''' constructor before it reads the XML. A part missing from the input therefore keeps this
        ''' default object rather than becoming Nothing.
        ''' </summary>
        Public Sub New()
            Me.rozpoctoveOpatreniCisloField = New RozpoctoveOpatreniCisloType
            Me.rokField = New RokType1
            Me.kapitolaField = New KapitolaType
        End Sub
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RozpoctoveOpatreniType

        ''' <summary>
        ''' Header and line items of a budget measure as the sender builds it. It shares most
        ''' members with DokladRozpoctovyType, but it has no RozpoctoveOpatreniCislo, DokladDatum,
        ''' DokladStatus or DokladDruh, and it adds DokladDatumZaneseniEvidenceChronologicka.
        ''' Copying between the two classes has to skip or supply those members.
        ''' </summary>
        Private kapitolaField As KapitolaType

        Private rokField As RokType1

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        ''' <summary>
        ''' Same type as the next field and as DokladPuvodniDatum's counterpart in
        ''' DokladRozpoctovyType. Only the element name separates the two dates, so swapping the two
        ''' assignments would compile and silently exchange them in the output.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType

        Private dokladDatumZaneseniEvidenceChronologickaField As DokladDatumType

        Private operaceTypField As OperaceTypType

        ''' <summary>
        ''' CisloJednaciOrganizacniSlozkaStatu and CisloJednaciKapitola share CisloJednaciType. As
        ''' with the two dates, only the property name keeps them apart in the XML.
        ''' </summary>
        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType

        Private cisloJednaciKapitolaField As CisloJednaciType

        ''' <summary>
        ''' The two Pracovnik members use different types, so, unlike the reference numbers above,
        ''' mixing them up is caught by the compiler.
        ''' </summary>
        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType

        Private pracovnikKapitolaField As PracovnikKapitolaType

        Private dokladTextField As DokladTextType

        Private textDoprovodnyField As TextDoprovodnyType

        ''' <summary>
        ''' AplikaceHlavickaCislo and AplikaceHlavickaRok always appear as a pair, both here and in
        ''' DokladRozpoctovyType, in the same position after TextDoprovodny.
        ''' </summary>
        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType

        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType

        Private dokladOpravnyCisloField As DokladOpravnyCisloType

        ''' <summary>
        ''' Array of line items. Because of the XmlElement("Polozka") mapping on the property, each
        ''' entry is written as its own Polozka element directly inside the parent, with no wrapping
        ''' list element.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType

        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set(ByVal value As KapitolaType)
                Me.kapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Rok() As RokType1
            Get
                Return Me.rokField
            End Get
            Set(ByVal value As RokType1)
                ' The setter keeps the caller's object itself, so later changes to that object
                ' also show up in this instance.
                Me.rokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set(ByVal value As DokladPuvodniCislo1Type)
                Me.dokladPuvodniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set(ByVal value As DokladDatumType)
                Me.dokladPuvodniDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladDatumZaneseniEvidenceChronologicka() As DokladDatumType
            Get
                Return Me.dokladDatumZaneseniEvidenceChronologickaField
            End Get
            Set(ByVal value As DokladDatumType)
                Me.dokladDatumZaneseniEvidenceChronologickaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set(ByVal value As OperaceTypType)
                Me.operaceTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set(ByVal value As CisloJednaciType)
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set(ByVal value As CisloJednaciType)
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set(ByVal value As PracovnikOrganizacniSlozkaStatuType)
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set(ByVal value As PracovnikKapitolaType)
                Me.pracovnikKapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set(ByVal value As DokladTextType)
                Me.dokladTextField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set(ByVal value As TextDoprovodnyType)
                Me.textDoprovodnyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set(ByVal value As AplikaceHlavickaCisloType)
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set(ByVal value As AplikaceHlavickaRokType)
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set(ByVal value As DokladOpravnyCisloType)
                Me.dokladOpravnyCisloField = value
            End Set
        End Property

        '''<remarks/>
        <Xml.Serialization.XmlElementAttribute("Polozka")> _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                ' Returns the stored array itself, so changing an entry changes this instance.
                ' Arrays cannot grow, so adding a line means building a larger array (for example
                ' with ReDim Preserve on a local copy) and assigning it back through the setter.
                Return Me.polozkaField
            End Get
            Set(ByVal value As RozpoctoveOpatreniPolozkaType())
                Me.polozkaField = value
            End Set
        End Property

        ''' <summary>
        ''' Gives every member a fresh instance before any value is set. Both serialization and
        ''' hand-built messages therefore start from non-null children, so a caller can write, for
        ''' example, opatreni.Kapitola and its inner values at once.
        ''' </summary>
        Public Sub New()
            Me.aplikaceHlavickaCisloField = New AplikaceHlavickaCisloType()
            Me.aplikaceHlavickaRokField = New AplikaceHlavickaRokType()
            Me.cisloJednaciKapitolaField = New CisloJednaciType()
            Me.cisloJednaciOrganizacniSlozkaStatuField = New CisloJednaciType()
            Me.dokladDatumZaneseniEvidenceChronologickaField = New DokladDatumType()
            Me.dokladOpravnyCisloField = New DokladOpravnyCisloType()
            Me.dokladPuvodniCisloField = New DokladPuvodniCislo1Type()
            Me.dokladPuvodniDatumField = New DokladDatumType()
            Me.dokladTextField = New DokladTextType()
            Me.kapitolaField = New KapitolaType()
            Me.operaceTypField = New OperaceTypType()
            ' An empty array rather than Nothing lets a For Each over Polozka on a new instance
            ' run zero times instead of throwing. With zero entries, no Polozka elements are
            ' written.
            Me.polozkaField = New RozpoctoveOpatreniPolozkaType() {}
            Me.operaceTypField = New OperaceTypType()
            Me.polozkaField = New RozpoctoveOpatreniPolozkaType() {}
            ' The Pracovnik, Rok and TextDoprovodny defaults complete the set, so that after this
            ' constructor no member of this class is Nothing.
            Me.pracovnikKapitolaField = New PracovnikKapitolaType()
            Me.pracovnikOrganizacniSlozkaStatuField = New PracovnikOrganizacniSlozkaStatuType()
            Me.rokField = New RokType1()
            Me.textDoprovodnyField = New TextDoprovodnyType()
        End Sub
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RozpoctoveOpatreniPolozkaType

        ''' <summary>
        ''' One line item of a budget measure. The same class serves both RozpoctoveOpatreniType and
        ''' DokladRozpoctovyType, so line data read from a DokladRozpoctovyType can be reused in a
        ''' RozpoctoveOpatreniType without conversion.
        ''' </summary>
        Private cisloField As RozpoctoveOpatreniPolozkaCisloType

        ''' <summary>
        ''' CastkaType is also the amount type of RezervacePolozkaType, so amounts move between the
        ''' two kinds of line item directly.
        ''' </summary>
        Private castkaField As CastkaType

        Private polozkaRozpoctovaField As PolozkaRozpoctovaType

        Private mistoFinancniField As MistoFinancniType

        Private zdrojField As ZdrojType

        ''' <summary>
        ''' Ucel, EdsSmvsAkce, StrukturaPrijmovaVydajova, EdsSmvsDokladCislo and NarokDruh are not
        ''' created by the constructor below. Code that reads their nested values must check for
        ''' Nothing first.
        ''' </summary>
        Private ucelField As Ucel1Type

        Private edsSmvsAkceField As EdsSmvsAkce1Type

        Private paragrafField As ParagrafType

        Private rozpocetDruhField As RozpocetDruhType

        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType

        Private edsSmvsDokladCisloField As EdsSmvsDokladCislo1Type

        Private textField As RozpoctoveOpatreniPolozkaTextType

        ''' <summary>
        ''' NarokDruh exists only on this line item type and has no counterpart in
        ''' RezervacePolozkaType.
        ''' </summary>
        Private narokDruhField As NarokDruhType

        '''<remarks/>
        Public Property Cislo() As RozpoctoveOpatreniPolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set(ByVal value As RozpoctoveOpatreniPolozkaCisloType)
                Me.cisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                ' The getter hands back the stored CastkaType object itself, not a copy, so
                ' editing the returned object edits this line.
                Return Me.castkaField
            End Get
            Set(ByVal value As CastkaType)
                Me.castkaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set(ByVal value As PolozkaRozpoctovaType)
                Me.polozkaRozpoctovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set(ByVal value As MistoFinancniType)
                Me.mistoFinancniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set(ByVal value As ZdrojType)
                Me.zdrojField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set(ByVal value As Ucel1Type)
                Me.ucelField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set(ByVal value As EdsSmvsAkce1Type)
                Me.edsSmvsAkceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set(ByVal value As ParagrafType)
                Me.paragrafField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetDruh() As RozpocetDruhType
            Get
                Return Me.rozpocetDruhField
            End Get
            Set(ByVal value As RozpocetDruhType)
                Me.rozpocetDruhField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set(ByVal value As StrukturaPrijmovaVydajovaType)
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EdsSmvsDokladCislo() As EdsSmvsDokladCislo1Type
            Get
                Return Me.edsSmvsDokladCisloField
            End Get
            Set(ByVal value As EdsSmvsDokladCislo1Type)
                Me.edsSmvsDokladCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Text() As RozpoctoveOpatreniPolozkaTextType
            Get
                Return Me.textField
            End Get
            Set(ByVal value As RozpoctoveOpatreniPolozkaTextType)
                Me.textField = value
            End Set
        End Property

        '''<remarks/>
        Public Property NarokDruh() As NarokDruhType
            Get
                Return Me.narokDruhField
            End Get
            Set(ByVal value As NarokDruhType)
                Me.narokDruhField = value
            End Set
        End Property
        ''' <summary>
        ''' Pre-creates eight of the thirteen members: Text, RozpocetDruh, Paragraf, Zdroj,
        ''' MistoFinancni, PolozkaRozpoctova, Castka and Cislo. The remaining five stay Nothing on a
        ''' new instance. When such a line is serialized, those five produce no element unless a
        ''' caller assigns them.
        ''' </summary>
        Public Sub New()
            Me.textField = New RozpoctoveOpatreniPolozkaTextType
            Me.rozpocetDruhField = New RozpocetDruhType
            Me.paragrafField = New ParagrafType
            Me.zdrojField = New ZdrojType
            Me.mistoFinancniField = New MistoFinancniType
            Me.polozkaRozpoctovaField = New PolozkaRozpoctovaType
            Me.castkaField = New CastkaType
            Me.cisloField = New RozpoctoveOpatreniPolozkaCisloType
        End Sub
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RozpoctoveOpatreniVypisType

        ''' <summary>
        ''' Pairs a full budget document with the result of processing it. It is carried in the
        ''' envelope as RozpoctoveOpatreniVypis.
        ''' </summary>
        Private dokladRozpoctovyField As DokladRozpoctovyType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        '''<remarks/>
        Public Property DokladRozpoctovy() As DokladRozpoctovyType
            Get
                ' The returned DokladRozpoctovyType has no constructor of its own. Even on a new
                ' instance, where this member is created, its own members such as Kapitola and
                ' Polozka are Nothing until set.
                Return Me.dokladRozpoctovyField
            End Get
            Set(ByVal value As DokladRozpoctovyType)
                Me.dokladRozpoctovyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' ZpracovaniHlaseniType is the same class the envelope uses for the
                ' ZpracovaniChyba element. One handler can therefore process both a standalone
                ' error and an embedded result.
                Return Me.zpracovaniVysledekField
            End Get
            Set(ByVal value As ZpracovaniHlaseniType)
                Me.zpracovaniVysledekField = value
            End Set
        End Property

        ''' <summary>
        ''' MyBase.New() calls the Object constructor, which is what an implicit call would do. The
        ''' two lines after it make sure neither top-level member is Nothing on a new or
        ''' deserialized instance.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.zpracovaniVysledekField = New ZpracovaniHlaseniType
            Me.dokladRozpoctovyField = New DokladRozpoctovyType
        End Sub
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class DokladRozpoctovyType

        ''' <summary>
        ''' Full state of a budget document as reported back, with the identification trio, dates,
        ''' status, kind and line items. The class has no constructor, so every member, including
        ''' the Polozka array, is Nothing on a new instance. A For Each over Polozka on a hand-built
        ''' object throws a NullReferenceException unless an array is assigned first.
        ''' </summary>
        Private kapitolaField As KapitolaType

        Private rokField As RokType1

        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        ''' <summary>
        ''' DokladPuvodniDatum and DokladDatum share DokladDatumType. Only the element name tells
        ''' them apart.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType

        Private dokladDatumField As DokladDatumType

        ''' <summary>
        ''' DokladStatus and DokladDruh also appear in DokladRozpoctovyStavType with the same types,
        ''' so the short status form can be filled from this full form member by member.
        ''' </summary>
        Private dokladStatusField As DokladStatusType

        Private dokladDruhField As DokladDruhType

        Private operaceTypField As OperaceTypType

        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType

        Private cisloJednaciKapitolaField As CisloJednaciType

        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType

        Private pracovnikKapitolaField As PracovnikKapitolaType

        Private dokladTextField As DokladTextType

        Private textDoprovodnyField As TextDoprovodnyType

        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType

        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType

        Private dokladOpravnyCisloField As DokladOpravnyCisloType

        ''' <summary>
        ''' Uses the same line item class as RozpoctoveOpatreniType, and the same flattened Polozka
        ''' element mapping applies here.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType

        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set(ByVal value As KapitolaType)
                Me.kapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Rok() As RokType1
            Get
                Return Me.rokField
            End Get
            Set(ByVal value As RokType1)
                Me.rokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set(ByVal value As RozpoctoveOpatreniCisloType)
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set(ByVal value As DokladPuvodniCislo1Type)
                Me.dokladPuvodniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set(ByVal value As DokladDatumType)
                Me.dokladPuvodniDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set(ByVal value As DokladDatumType)
                Me.dokladDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set(ByVal value As DokladStatusType)
                Me.dokladStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set(ByVal value As DokladDruhType)
                Me.dokladDruhField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set(ByVal value As OperaceTypType)
                Me.operaceTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set(ByVal value As CisloJednaciType)
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set(ByVal value As CisloJednaciType)
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set(ByVal value As PracovnikOrganizacniSlozkaStatuType)
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set(ByVal value As PracovnikKapitolaType)
                Me.pracovnikKapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set(ByVal value As DokladTextType)
                Me.dokladTextField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set(ByVal value As TextDoprovodnyType)
                Me.textDoprovodnyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set(ByVal value As AplikaceHlavickaCisloType)
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set(ByVal value As AplikaceHlavickaRokType)
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set(ByVal value As DokladOpravnyCisloType)
                Me.dokladOpravnyCisloField = value
            End Set
        End Property

        '''<remarks/>
        <Xml.Serialization.XmlElementAttribute("Polozka")> _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set(ByVal value As RozpoctoveOpatreniPolozkaType())
                ' Assigning Nothing leaves the document with no Polozka elements when written,
                ' just as an empty array would.
                Me.polozkaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RozpoctoveOpatreniOdpovedType

        ''' <summary>
        ''' Reply to a budget measure. It carries a short status record instead of the full
        ''' document, together with the processing result. It is carried in the envelope as
        ''' RozpoctoveOpatreniOdpoved.
        ''' </summary>
        Private dokladRozpoctovyStavField As DokladRozpoctovyStavType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        '''<remarks/>
        Public Property DokladRozpoctovyStav() As DokladRozpoctovyStavType
            Get
                ' A DokladRozpoctovyStavType created by this class's constructor has all of its
                ' own members Nothing, because that class defines no constructor.
                Return Me.dokladRozpoctovyStavField
            End Get
            Set(ByVal value As DokladRozpoctovyStavType)
                Me.dokladRozpoctovyStavField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set(ByVal value As ZpracovaniHlaseniType)
                Me.zpracovaniVysledekField = value
            End Set
        End Property

        ''' <summary>
        ''' Both members are created here, so RozpoctoveOpatreniOdpovedType never starts with
        ''' Nothing at the top level. The deeper members do, because of the point noted on the
        ''' getter above.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.zpracovaniVysledekField = New ZpracovaniHlaseniType
            Me.dokladRozpoctovyStavField = New DokladRozpoctovyStavType
        End Sub
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class DokladRozpoctovyStavType

        ''' <summary>
        ''' Compact status of a budget document: the Kapitola, Rok and RozpoctoveOpatreniCislo key
        ''' plus DokladDatum, DokladStatus and DokladDruh, with no line items. It has no
        ''' constructor, so all six members start as Nothing.
        ''' </summary>
        Private kapitolaField As KapitolaType

        Private rokField As RokType1

        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType

        ''' <summary>
        ''' DokladDatum here matches the member of the same name in DokladRozpoctovyType, not
        ''' DokladPuvodniDatum.
        ''' </summary>
        Private dokladDatumField As DokladDatumType

        Private dokladStatusField As DokladStatusType

        Private dokladDruhField As DokladDruhType

        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set(ByVal value As KapitolaType)
                Me.kapitolaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Rok() As RokType1
            Get
                Return Me.rokField
            End Get
            Set(ByVal value As RokType1)
                Me.rokField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set(ByVal value As RozpoctoveOpatreniCisloType)
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set(ByVal value As DokladDatumType)
                Me.dokladDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set(ByVal value As DokladStatusType)
                Me.dokladStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set(ByVal value As DokladDruhType)
                Me.dokladDruhField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RezervaceType

        ''' <summary>
        ''' Reservation request with header data and its own line item class, RezervacePolozkaType.
        ''' It has no constructor, so every member, including Polozka, starts as Nothing. A caller
        ''' must create the nested objects and the array before filling them, unlike with
        ''' RozpoctoveOpatreniType.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType

        Private rezervaceDruhField As RezervaceDruhType

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType

        Private poznamkaField As Poznamka1Type

        Private popisField As Popis1Type

        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type

        ''' <summary>
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak share PriznakType. Only the element
        ''' name distinguishes the two flags.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType

        Private rezervaceInkasniPriznakField As PriznakType

        ''' <summary>
        ''' OrganizaceInkasujiciUcetBankovniCislo and OrganizaceInkasujiciUcetBankaKod are separate
        ''' members with separate types, placed next to each other and next to the two symbol
        ''' members that follow.
        ''' </summary>
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCislo1Type

        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKod1Type

        Private symbolVariabilniField As SymbolVariabilni1Type

        Private symbolSpecifickyField As SymbolSpecificky1Type

        ''' <summary>
        ''' Flattened into repeated Polozka elements, like the other Polozka arrays in this file,
        ''' but its entries are RezervacePolozkaType, so line items cannot be shared with the budget
        ''' measure classes.
        ''' </summary>
        Private polozkaField() As RezervacePolozkaType

        '''<remarks/>
        Public Property RezervaceTyp() As RezervaceTypType
            Get
                Return Me.rezervaceTypField
            End Get
            Set(ByVal value As RezervaceTypType)
                Me.rezervaceTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RezervaceDruh() As RezervaceDruhType
            Get
                Return Me.rezervaceDruhField
            End Get
            Set(ByVal value As RezervaceDruhType)
                Me.rezervaceDruhField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set(ByVal value As DokladPuvodniCislo1Type)
                Me.dokladPuvodniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set(ByVal value As RozpocetAktualizaceDatumType)
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set(ByVal value As Poznamka1Type)
                Me.poznamkaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Popis() As Popis1Type
            Get
                Return Me.popisField
            End Get
            Set(ByVal value As Popis1Type)
                Me.popisField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencni1Type
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set(ByVal value As ZakazkaVerejnaCisloEvidencni1Type)
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set(ByVal value As PriznakType)
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set(ByVal value As PriznakType)
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCislo1Type
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set(ByVal value As OrganizaceInkasujiciUcetBankovniCislo1Type)
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKod1Type
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set(ByVal value As OrganizaceInkasujiciUcetBankaKod1Type)
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SymbolVariabilni() As SymbolVariabilni1Type
            Get
                Return Me.symbolVariabilniField
            End Get
            Set(ByVal value As SymbolVariabilni1Type)
                Me.symbolVariabilniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SymbolSpecificky() As SymbolSpecificky1Type
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set(ByVal value As SymbolSpecificky1Type)
                Me.symbolSpecifickyField = value
            End Set
        End Property

        '''<remarks/>
        <Xml.Serialization.XmlElementAttribute("Polozka")> _
        Public Property Polozka() As RezervacePolozkaType()
            Get
                ' Nothing on a new instance, so callers iterating it must check for Nothing or
                ' assign an array first.
                Return Me.polozkaField
            End Get
            Set(ByVal value As RezervacePolozkaType())
                Me.polozkaField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RezervacePolozkaType

        ''' <summary>
        ''' One line of a reservation. Many member types match RozpoctoveOpatreniPolozkaType:
        ''' CastkaType, MistoFinancniType, ZdrojType, ParagrafType, PolozkaRozpoctovaType,
        ''' EdsSmvsAkce1Type, EdsSmvsDokladCislo1Type, StrukturaPrijmovaVydajovaType and Ucel1Type.
        ''' Those values copy across directly, while Cislo and Text use different types. It has no
        ''' constructor, so all sixteen members start as Nothing.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType

        ''' <summary>
        ''' Points at a line of another reservation through a two-part key of reservation number and
        ''' line number. Nothing means no reference element is written.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType

        ''' <summary>
        ''' SplatnostDatum uses its own type, SplatnostDatumType, rather than the DokladDatumType
        ''' used by the budget document dates.
        ''' </summary>
        Private splatnostDatumField As SplatnostDatumType

        Private castkaField As CastkaType

        Private textField As RezervacePolozkaText1Type

        Private mistoFinancniField As MistoFinancniType

        Private zdrojField As ZdrojType

        Private paragrafField As ParagrafType

        Private polozkaRozpoctovaField As PolozkaRozpoctovaType

        Private edsSmvsAkceField As EdsSmvsAkce1Type

        Private edsSmvsDokladCisloField As EdsSmvsDokladCislo1Type

        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType

        Private ucelField As Ucel1Type

        ''' <summary>
        ''' JednotkaZaznamova, JednotkaUzemni and ZnakUcelovy exist only on reservation lines and
        ''' have no counterpart in RozpoctoveOpatreniPolozkaType.
        ''' </summary>
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type

        Private jednotkaUzemniField As JednotkaUzemni1Type

        Private znakUcelovyField As ZnakUcelovy1Type

        '''<remarks/>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set(ByVal value As RezervacePolozkaCisloType)
                Me.cisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set(ByVal value As RezervaceViceletaIdentifikaceType)
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set(ByVal value As SplatnostDatumType)
                Me.splatnostDatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set(ByVal value As CastkaType)
                Me.castkaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Text() As RezervacePolozkaText1Type
            Get
                Return Me.textField
            End Get
            Set(ByVal value As RezervacePolozkaText1Type)
                Me.textField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set(ByVal value As MistoFinancniType)
                Me.mistoFinancniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set(ByVal value As ZdrojType)
                Me.zdrojField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set(ByVal value As ParagrafType)
                Me.paragrafField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set(ByVal value As PolozkaRozpoctovaType)
                Me.polozkaRozpoctovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set(ByVal value As EdsSmvsAkce1Type)
                Me.edsSmvsAkceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EdsSmvsDokladCislo() As EdsSmvsDokladCislo1Type
            Get
                Return Me.edsSmvsDokladCisloField
            End Get
            Set(ByVal value As EdsSmvsDokladCislo1Type)
                Me.edsSmvsDokladCisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set(ByVal value As StrukturaPrijmovaVydajovaType)
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set(ByVal value As Ucel1Type)
                Me.ucelField = value
            End Set
        End Property

        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set(ByVal value As JednotkaZaznamova1Type)
                Me.jednotkaZaznamovaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set(ByVal value As JednotkaUzemni1Type)
                Me.jednotkaUzemniField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                Return Me.znakUcelovyField
            End Get
            Set(ByVal value As ZnakUcelovy1Type)
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RezervaceViceletaIdentifikaceType

        ''' <summary>
        ''' Two-part reference to one line of a reservation. PolozkaCislo has the same type as
        ''' RezervacePolozkaType.Cislo, and Cislo has the same type as
        ''' RezervaceIdentifikaceType.RezervaceCislo. A reference can therefore be built from a
        ''' reply's reservation number and a line's own number without conversion.
        ''' </summary>
        Private cisloField As RezervaceCislo1Type

        Private polozkaCisloField As RezervacePolozkaCisloType

        '''<remarks/>
        Public Property Cislo() As RezervaceCislo1Type
            Get
                Return Me.cisloField
            End Get
            Set(ByVal value As RezervaceCislo1Type)
                Me.cisloField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(ByVal value As RezervacePolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RezervaceOdpovedType

        ''' <summary>
        ''' Reply to a reservation. It pairs the identification with the processing result and is
        ''' carried in the envelope as RezervaceOdpoved. Unlike RozpoctoveOpatreniOdpovedType, it
        ''' has no constructor, so both members are Nothing on a new instance and must be checked or
        ''' created before use.
        ''' </summary>
        Private rezervaceIdentifikaceField As RezervaceIdentifikaceType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        '''<remarks/>
        Public Property RezervaceIdentifikace() As RezervaceIdentifikaceType
            Get
                Return Me.rezervaceIdentifikaceField
            End Get
            Set(ByVal value As RezervaceIdentifikaceType)
                Me.rezervaceIdentifikaceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' Same result class as in the budget measure replies, so result handling can be
                ' shared across both reply kinds.
                Return Me.zpracovaniVysledekField
            End Get
            Set(ByVal value As ZpracovaniHlaseniType)
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1"), _
     Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThrough(), ComponentModel.DesignerCategory("code")> _
    Public Class RezervaceIdentifikaceType

        ''' <summary>
        ''' Single-member key of a reservation. Its type, RezervaceCislo1Type, matches
        ''' RezervaceViceletaIdentifikaceType.Cislo, so a number received here can be placed
        ''' directly into a later line reference.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type

        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set(ByVal value As RezervaceCislo1Type)
                Me.rezervaceCisloField = value
            End Set
        End Property
    End Class

End Namespace
