Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Builds the XML message of a PKZ report (the answer to a PKZ request, Inbox52.VykazPKZ) from the
''' report kept in uc_vykaz_pkz and stores it as a message (ZpravaList.UlozitNovouXMLZpravuPKZ), as
''' TvurceVykazu does for the other statements. ZadankaIdentifikace names the request answered.
''' </summary>
Public Class TvurceVykazuPKZ
    Inherits PredekTvurceVykazu

    Private _ZadankaIdentifikace As String = ""

    Public ReadOnly Property ZadankaIdentifikace As String
        Get
            Return _ZadankaIdentifikace
        End Get
    End Property

    ''' <summary>Returns the ID of the stored message, or 0 when nothing was built.</summary>
    Public Function SestavXmlVykazDejIdZpravy(ByVal IdVykazu As Integer, ByVal Cert As X509Certificate2) As Integer
        Dim Vykaz As New UcetniVykazPKZ(IdVykazu)
        _ZadankaIdentifikace = Vykaz.ZadankaIdentifikace

        Dim Model As New Csuis.Inbox52.VykazPKZ
        Dim Hlavicka As Csuis.Base.IVykazHlavicka = New Csuis.Inbox52.VykazHlavickaType
        NastavHlavickuVykazu_Ifc(Hlavicka, Vykaz, New UcetniJednotka(CDec(Val(Vykaz.Ico))).DejTypOrganizace(Vykaz.Rok))
        If Me.StavTvorbyVykazu <> EStavTvorbyVykazu.Pokracovat AndAlso Me.StavTvorbyVykazu <> EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then Return 0

        Model.VykazHlavicka = CType(Hlavicka, Csuis.Inbox52.VykazHlavickaType)
        Model.ZadankaIdentifikace = New Csuis.Inbox52.ZadankaIdentifikaceType With {.Value = Vykaz.ZadankaIdentifikace}
        Model.VykazRadek = Vykaz.DejSeznamRadkuVykazu().Select(
            Function(r) New Csuis.Inbox52.VykazPKZVykazRadek With {
                .RadekIdentifikace = New Csuis.Inbox52.IdentifikatorType With {.Value = r.RadekIdentifikace},
                .Vysvetleni = New Csuis.Inbox52.TextType With {.Value = r.TextVysvetleni}}).ToArray()

        Dim XmlZprava As String = SestavitStringXmlZpravaVykazu(Model, Cert)
        If XmlZprava = "" Then Return 0
        Return ZpravaList.UlozitNovouXMLZpravuPKZ(Vykaz, XmlZprava)
    End Function
End Class
