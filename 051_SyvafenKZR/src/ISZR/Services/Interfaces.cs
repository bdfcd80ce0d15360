// Common shape of the register's attribute types (a value with its state and time of change), so one
// RobOsoba.naplnit* method serves the same attribute from every ROB/ROS service version.
namespace Syvafen.KZR.ISZR.Services.Interfaces
{
    using System;
    using Syvafen.IDM.ISZR;

    public interface IJmenoStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IPrijmeniStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IRodnePrijmeniStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IEmailStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface ITelefonStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IDatovaSchrankaStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IObcanstviStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Value { get; }
    }

    public interface IDatumNarozeniStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        DateTime Value { get; }
    }

    public interface IDatumUmrtiStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        DateTime Value { get; }
    }

    public interface IDatumPravniMociUmrtiStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        DateTime Value { get; }
    }

    public interface IPohlaviStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        PohlaviType Value { get; }
    }

    public interface IOmezeniSvepravnostiStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        OmezeniSvepravnostiType Value { get; }
    }

    public interface IRodinnyStavPartnerstviStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        RodinnyStavPartnerstviType Value { get; }
    }

    public interface IMistoNarozeniStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        object Item { get; }
    }

    public interface IMistoUmrtiStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        object Item { get; }
    }

    public interface IAdresaPobytuStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        int Value { get; }
        bool adresaUradu { get; }
    }

    public interface IDorucovaciAdresaStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        int AdresaCr { get; }
        bool AdresaCrSpecified { get; }
        string AdresaOstatni { get; }
        TypDorucovaciAdresyType typAdresy { get; }
        bool typAdresySpecified { get; }
    }

    public interface IDokladStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Cislo { get; }
        string Druh { get; }
    }

    public interface IDokladStavType2
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        string Cislo { get; }
        string Druh { get; }
        DateTime PlatnostDo { get; }
    }

    public interface ICertifikatStavType
    {
        StavType stav { get; set; }
        bool stavSpecified { get; }
        DateTime zmenaCas { get; }
        bool zmenaCasSpecified { get; }
        long SerioveCislo { get; }
        string Vydavatel { get; }
        DateTime PlatnostDo { get; }
        DateTime OdvolanoOd { get; }
    }

    public interface ICertifikatType
    {
    }

    public interface IStatutarniOrganType
    {
    }

    public interface IStatutarniOrganStavType
    {
        StatutarniOrganStavTypeStav stav { get; set; }
    }
}
