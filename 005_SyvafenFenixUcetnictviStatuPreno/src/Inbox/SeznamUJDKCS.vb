' Maps one anonymous-type record of the SeznamUJDKCS namespace to XML. It holds a
' VykazKonsolidacniHlavickaType header, a JednotkyUcetniPrehledType overview, and two repeated
' lists, one of Spoluvlastnik items and one of DobrovolnySvazekObciClen items. There is no
' constructor, so every member is Nothing until assigned or read from XML.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Namespace Inbox
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class SeznamUJDKCS

        Private vykazHlavickaField As VykazKonsolidacniHlavickaType

        Private jednotkyUcetniPrehledField As JednotkyUcetniPrehledType

        ''' <summary>
        ''' The array maps to a wrapper element holding one Spoluvlastnik child per entry. Because
        ''' IsNullable is false, Nothing entries are not written. When the wrapper is absent on
        ''' read, the array stays Nothing, so callers must null-check before iterating.
        ''' </summary>
        Private spoluvlastniciPrehledField() As SpoluvlastnikType

        ''' <summary>
        ''' Uses the same wrapper-and-item layout as SpoluvlastniciPrehled, with
        ''' DobrovolnySvazekObciClen as the item element name and the same Nothing-when-absent
        ''' behaviour.
        ''' </summary>
        Private dobrovolnySvazekObciClenovePrehledField() As DobrovolnySvazekObciClenType

        '''<remarks/>
        Public Property VykazHlavicka As VykazKonsolidacniHlavickaType
            Get
                Return vykazHlavickaField
            End Get
            Set
                vykazHlavickaField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property JednotkyUcetniPrehled As JednotkyUcetniPrehledType
            Get
                Return jednotkyUcetniPrehledField
            End Get
            Set
                jednotkyUcetniPrehledField = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable:=False)>
        Public Property SpoluvlastniciPrehled As SpoluvlastnikType()
            Get
                Return spoluvlastniciPrehledField
            End Get
            Set
                spoluvlastniciPrehledField = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("DobrovolnySvazekObciClen", IsNullable:=False)>
        Public Property DobrovolnySvazekObciClenovePrehled As DobrovolnySvazekObciClenType()
            Get
                Return dobrovolnySvazekObciClenovePrehledField
            End Get
            Set
                dobrovolnySvazekObciClenovePrehledField = Value
            End Set
        End Property

    End Class

End Namespace
