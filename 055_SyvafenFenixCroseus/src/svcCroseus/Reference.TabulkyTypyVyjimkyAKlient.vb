Option Strict On
Option Explicit On

' The proxy's pieces that the other svcCroseus files use and hold nowhere: the dynamic-form tables,
' the code enums, the service faults and the client. Only the members that the part calls.
Namespace svcCroseus

    <System.Runtime.Serialization.DataContractAttribute(Name:="TypTabulkyEnumDTO", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Enum TypTabulkyEnumDTO
        <System.Runtime.Serialization.EnumMemberAttribute()> ObecnaTabulka
        <System.Runtime.Serialization.EnumMemberAttribute()> ObecnyCiselnik
    End Enum

    ' the kinds the payment query gives: 1 by transfer, 2 in cash, 3 other
    <System.Runtime.Serialization.DataContractAttribute(Name:="TypZpusobPlatby", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Enum TypZpusobPlatby
        <System.Runtime.Serialization.EnumMemberAttribute()> Prevodem = 1
        <System.Runtime.Serialization.EnumMemberAttribute()> Hotovosti = 2
        <System.Runtime.Serialization.EnumMemberAttribute()> Ostatni = 3
    End Enum

    ' the kinds the partner query gives: 2 for typ_os 'P', else 3
    <System.Runtime.Serialization.DataContractAttribute(Name:="TypSubjekt", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Enum TypSubjekt
        <System.Runtime.Serialization.EnumMemberAttribute()> PravnickaOsoba = 2
        <System.Runtime.Serialization.EnumMemberAttribute()> FyzickaOsoba = 3
    End Enum

    ' the same values as Connector.ETypPrislibu
    <System.Runtime.Serialization.DataContractAttribute(Name:="TypPrislibu", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Enum TypPrislibu
        <System.Runtime.Serialization.EnumMemberAttribute()> Individualni = 1
        <System.Runtime.Serialization.EnumMemberAttribute()> Limitovany = 2
    End Enum

    <System.Runtime.Serialization.DataContractAttribute(Name:="TabulkaRadek", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Class TabulkaRadek
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property BUNKY As String()
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="Tabulka", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Class Tabulka
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property TYP_TABULKY As TypTabulkyEnumDTO
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property NADPIS As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property HLAVICKA As TabulkaRadek
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property RADKY As TabulkaRadek()
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="NotAuthorizedException", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Class NotAuthorizedException
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property [Error] As String
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="InternalServiceException", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>
    Friend Class InternalServiceException
        <System.Runtime.Serialization.DataMemberAttribute()>
        Friend Property [Error] As String
    End Class

    Friend Class FinancniKontrolaService_1_4Client
        Inherits System.ServiceModel.ClientBase(Of IFinancniKontrolaService_1_4)
        Implements IFinancniKontrolaService_1_4

        Friend Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' The client of one call, set up as Connector.InitCroseus sets up its client: the settings of the
        ''' owner's IČO give the login and password, or the client certificate stored in the database.
        ''' </summary>
        Friend Sub New(ByVal userName As String, ByVal url As String, ByVal credentialType As System.ServiceModel.MessageCredentialType,
                       ByVal icoMajitele As Double, ByVal hlaseniProbehloDne As DateTime, ByVal indexBezpProtokol As Integer)
            Me.New(Connector.dejWsHttpBinding(credentialType, indexBezpProtokol), New System.ServiceModel.EndpointAddress(url))
            Dim ico As String = If(icoMajitele > 0, icoMajitele.ToString(), "")
            Dim conn As String = Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString
            If credentialType = System.ServiceModel.MessageCredentialType.Certificate Then
                ClientCredentials.ClientCertificate.Certificate = Syvafen.Fenix.SpolecneKlient.Certifikat.GetCertFromDb("Croseus", 0)
                ClientCredentials.UserName.UserName = userName
            Else
                ClientCredentials.UserName.UserName = Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni.GetGlobal(conn, "CROS_Login" & ico, "").Trim
                ClientCredentials.UserName.Password = Sifrator.DecryptData(Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni.GetGlobal(conn, "CROS_Pwd" & ico, ""))
            End If
            ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = System.ServiceModel.Security.X509CertificateValidationMode.PeerOrChainTrust
        End Sub

        Public Function Echo(ByVal message As String) As String Implements IFinancniKontrolaService_1_4.Echo
            Return Channel.Echo(message)
        End Function
        Public Function ZalozitAktualizovatDoklad_PRK_PRED_VN(ByVal content As PrkPredVNContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.ZalozitAktualizovatDoklad_PRK_PRED_VN
            Return Channel.ZalozitAktualizovatDoklad_PRK_PRED_VN(content)
        End Function
        Public Function ZalozitAktualizovatDoklad_PRK_PO_VN(ByVal content As PrkPoVNContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.ZalozitAktualizovatDoklad_PRK_PO_VN
            Return Channel.ZalozitAktualizovatDoklad_PRK_PO_VN(content)
        End Function
        Public Function ZalozitAktualizovatDoklad_PRK_PRED_VZ(ByVal content As PrkPredVZContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.ZalozitAktualizovatDoklad_PRK_PRED_VZ
            Return Channel.ZalozitAktualizovatDoklad_PRK_PRED_VZ(content)
        End Function
        Public Function ZalozitAktualizovatDoklad_PRK_PO_VZ(ByVal content As PrkPoVZContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.ZalozitAktualizovatDoklad_PRK_PO_VZ
            Return Channel.ZalozitAktualizovatDoklad_PRK_PO_VZ(content)
        End Function
        Public Function OdeslatDoklad(ByVal content As DokladContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.OdeslatDoklad
            Return Channel.OdeslatDoklad(content)
        End Function
        Public Function DejStavDokladu(ByVal content As DokladContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.DejStavDokladu
            Return Channel.DejStavDokladu(content)
        End Function
        Public Function DejStavDokladuMulti(ByVal content As DokladContentMulti) As PruvodniDokladStav() Implements IFinancniKontrolaService_1_4.DejStavDokladuMulti
            Return Channel.DejStavDokladuMulti(content)
        End Function
        Public Function NastavDatumUhrady(ByVal content As DatumUhradyContent) As PruvodniDokladStav Implements IFinancniKontrolaService_1_4.NastavDatumUhrady
            Return Channel.NastavDatumUhrady(content)
        End Function
        Public Function PridatAktualizovatPrilohu(ByVal content As PrilohaContent) As String Implements IFinancniKontrolaService_1_4.PridatAktualizovatPrilohu
            Return Channel.PridatAktualizovatPrilohu(content)
        End Function
        Public Function NastavDokladEid(ByVal zadost As DokladEidRequest) As PruvodniDokladStavCollection Implements IFinancniKontrolaService_1_4.NastavDokladEid
            Return Channel.NastavDokladEid(zadost)
        End Function
        Public Function DejSchvaleneDokladyBezEid(ByVal zadost As DokladCollectionRequest) As DokladCollection Implements IFinancniKontrolaService_1_4.DejSchvaleneDokladyBezEid
            Return Channel.DejSchvaleneDokladyBezEid(zadost)
        End Function
        Public Function NastavDokladErrors(ByVal zadost As DokladErrorRequest) As PruvodniDokladStavCollection Implements IFinancniKontrolaService_1_4.NastavDokladErrors
            Return Channel.NastavDokladErrors(zadost)
        End Function
        Public Function DejPrilohu(ByVal zadost As PrilohaRequest) As Priloha Implements IFinancniKontrolaService_1_4.DejPrilohu
            Return Channel.DejPrilohu(zadost)
        End Function
        Public Function AktualizujObecneCiselniky(ByVal content As ObecneCiselnikyContent) As String Implements IFinancniKontrolaService_1_4.AktualizujObecneCiselniky
            Return Channel.AktualizujObecneCiselniky(content)
        End Function
    End Class

End Namespace
