using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// COM contract of DokumentZalozeniParametry: input for creating a document in the records service.
    /// </summary>
    [ComVisible(true)]
    public interface IDokumentZalozeniParametry
    {
        tProfilDokumentu ProfilDokumentu { get; set; }
        tAutorizace Autorizace { get; set; }
        string NazevDokumentu { get; set; }
        string PopisDokumentu { get; set; }
        string NazevSpisu { get; set; }
        string PopisSpisu { get; set; }
        string Aplname { get; set; }
        string FenixDokumentZdroj { get; set; }
        long FenixDokumentId { get; set; }
        int Uzivatel { get; set; }
        double Ico { get; set; }
        int ZdrojTyp { get; set; }
        int ZdrojId { get; set; }
        int FenixDokTyp { get; set; }
        int PocetSouboru { get; set; }
        string ZdrojNazev { get; set; }
        void AddAdresat(int Organizace, EnFenixSubejktTyp OrganizaceTyp);
    }

    /// <summary>
    /// COM contract of DokumentZobrazeniParametry: input for showing a stored document.
    /// </summary>
    [ComVisible(true)]
    public interface IDokumentZobrazeniParametry
    {
        tIdentifikator IdDokument { get; set; }
        tAutorizace Autorizace { get; set; }
        string Aplname { get; set; }
        string FenixDokumentZdroj { get; set; }
        long FenixDokumentId { get; set; }
        double Ico { get; set; }
        int Uzivatel { get; set; }
    }

    /// <summary>
    /// COM contract of DoslaPostaParametry: input for incoming documents.
    /// </summary>
    [ComVisible(true)]
    public interface IDoslaPostaParametry
    {
        tAutorizace Autorizace { get; set; }
        FiltrParametry Filtr { get; set; }
        string Aplname { get; set; }
        long FenixDokumentId { get; set; }
        int Uzivatel { get; set; }
        double Ico { get; set; }
        int EssDokument { get; set; }
        string FenixDokumentZdroj { get; set; }
        string ZdrojNazev { get; set; }
        int ZdrojTyp { get; set; }
        int ZdrojId { get; set; }
        string EssCisloJednaciId { get; set; }
    }
}

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// COM contract of tAutorizace: who made the change and when.
    /// </summary>
    [ComVisible(true)]
    public interface ItAutorizace
    {
        string provedlKdo { get; set; }
        System.DateTime provedlKdy { get; set; }
    }
}
