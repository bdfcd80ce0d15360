using System;

// Interfaces of the shared ISZR header and status types (ISZR.RegTypy.v1.cs and the request header in
// ZpracovaniRppVypisSeznamPusobnostiOvmV1.cs); members are those the callers use through them.
namespace Syvafen.IDM.ISZR.Interfaces
{
    public interface IOdpovedInfoType { }

    public interface IStatusType { }

    public interface IStatusTypeVysledekDetail { }

    public interface ISystemType { }

    public interface IAutorizaceType { }

    /// <summary>
    /// Hlavička žádosti do ISZR.
    /// </summary>
    public interface IZadostInfoType
    {
        DateTime CasZadosti { get; set; }
        string Agenda { get; set; }
        string AgendovaRole { get; set; }
        string Ovm { get; set; }
        int Ais { get; set; }
        bool AisSpecified { get; set; }
        string Subjekt { get; set; }
        string Uzivatel { get; set; }
        string DuvodUcel { get; set; }
        string AgendaZadostId { get; set; }
    }

    /// <summary>
    /// Hlavička žádosti do ISZR s prioritou AIS.
    /// </summary>
    public interface IZadostInfoIszrType : IZadostInfoType { }
}
