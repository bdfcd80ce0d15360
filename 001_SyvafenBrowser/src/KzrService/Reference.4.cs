// Data contracts and enums of the KZR service (039 IFactory) that the generated proxy in Reference.cs, .2.cs and .3.cs
// uses and does not hold; names, members and contract namespaces follow the service's contract.
namespace Syvafen.Browser.KzrService
{
    [System.Runtime.Serialization.DataContractAttribute(Name = "RobNETOsobaSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RobNETOsobaSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RobNetOsoba[] SeznamOsob { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RobNETOsobaFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RobNETOsobaFiltr : RobOsobaFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetAdresa", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetAdresa : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int AdresniMistoKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public decimal? BudovaId { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CastObceNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public short CisloDomovni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public short? CisloOrientacniHodnota { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisloOrientacniPismeno { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumAktualizace { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumOvereni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MOMCNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? PSC { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PostaNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public EnTypCislaDomovniho? TypCislaDomovniho { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UliceNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? VOCislo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? VOKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? VoDatumAktualizace { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? VoDatumPlatnostDo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? VoDatumPlatnostOd { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetAdresaFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetAdresaFiltr : RnAdresniMistoFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnAdresniMistoFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnAdresniMistoFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CastObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? CisloDomovni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public short? CisloOrientacni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisloOrientacniPismeno { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodStavebniObjekt { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MOMCNazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? PSC { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public EnTypCislaDomovniho? TypCislaDomovniho { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Ulice { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetAdresaSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetAdresaSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumAktualVo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetAdresa[] SeznamAdres { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetAdresaSeznamAktual", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetAdresaSeznamAktual : RuianNetAdresaSeznam
    {
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumAktual { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetObec", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetObec : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int Kod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Nazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? OkresKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetObecFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetObecFiltr : RnObecFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnObecFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnObecFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetObecSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetObecSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetObec[] Seznam { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetOkres", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetOkres : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? Kod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Nazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetOkresFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetOkresFiltr : RnOkresFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnOkresFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnOkresFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetOkresSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetOkresSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetOkres[] Seznam { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetUlice", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetUlice : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int Kod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Nazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? ObecKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? OkresKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetUliceFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetUliceFiltr : RnUliceFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnUliceFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnUliceFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodUlice { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Ulice { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetUliceSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetUliceSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetUlice[] Seznam { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetCastObce", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetCastObce : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int Kod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Nazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? ObecKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? OkresKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetCastObceFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetCastObceFiltr : RnCastObceFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnCastObceFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnCastObceFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CastObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodCastObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetCastObceSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetCastObceSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetCastObce[] Seznam { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetMOMC", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetMOMC : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int Kod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Nazev { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? ObecKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? OkresKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetMOMCFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetMOMCFiltr : RnMOMCFiltr
    {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RnMOMCFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RnMOMCFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodMOMC { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodObce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int? KodOkresu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MOMC { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Obec { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Okres { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianNetMOMCSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianNetMOMCSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetMOMC[] Seznam { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RuianDatum", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class RuianDatum : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime Datum { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNetOsobaFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class AiseoNetOsobaFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumNarozeni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Jmeno { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Prijmeni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodneCislo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeni { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNetOsobaSeznam", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class AiseoNetOsobaSeznam : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNetOsoba[] SeznamOsob { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNETStrPuvodni", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class AiseoNETStrPuvodni : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StrPuvodni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StrPuvodniDo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StrPuvodniStatut { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNetPartManPuvodni", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public partial class AiseoNetPartManPuvodni : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool JeManzelstvi { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartManDo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartManOd { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartManZrusKod { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PartManZrusText { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "Status", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")]
    [System.SerializableAttribute()]
    public partial class Status : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int KodStav { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PopisStavu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public enStav Stav { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "ServiceInfoStatus", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")]
    [System.SerializableAttribute()]
    public partial class ServiceInfoStatus : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevKomponenty { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VerzeKomponenty { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VerzeSouboru { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "enStavAutentizace", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    public enum enStavAutentizace : short
    {
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeuspesnePrihlaseni = 3,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeniOpravneniAis = 2,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        UspesnePrihlaseni = 1,
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "enPriznakVyuziti", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")]
    public enum enPriznakVyuziti
    {
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Vyuziti = 0,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Poskytnuti = 1,
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "enFormatAdresy", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")]
    public enum enFormatAdresy
    {
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Polozkovy = 0,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Radkovy = 1,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Oba = 2,
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "EnTypCislaDomovniho", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    public enum EnTypCislaDomovniho
    {
        [System.Runtime.Serialization.EnumMemberAttribute(Value = "1")]
        _1 = 1,
        [System.Runtime.Serialization.EnumMemberAttribute(Value = "2")]
        _2 = 2,
        [System.Runtime.Serialization.EnumMemberAttribute(Value = "3")]
        _3 = 3,
        [System.Runtime.Serialization.EnumMemberAttribute(Value = "4")]
        _4 = 4,
        [System.Runtime.Serialization.EnumMemberAttribute(Value = "6")]
        _6 = 6,
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "RobOsobaFiltr", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.SerializableAttribute()]
    public partial class RobOsobaFiltr : System.Runtime.Serialization.IExtensibleDataObject
    {
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public long? CertifikatCislo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CertifikatVydavatel { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisloDokladu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumNarozeni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime? DatumUmrti { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public enDruhDokladu? DruhDokladu { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Idds { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Jmeno { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Prijmeni { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeni { get; set; }
    }

}
