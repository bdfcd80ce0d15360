/*
 * Defines two COM-visible interfaces with fixed GUIDs, through which late-bound COM clients drive
 * the loaders. The first exposes NactiVO_csv plus its settings, and the second exposes NactiXmlVFR
 * plus a larger set of settings. Both entry points take succesLog by ref and return a Boolean. The
 * second interface ends with read-only members, followed by per-row accessors keyed by an Int32
 * radek.
 */
namespace Syvafen.Fenix.UirTool {
    using System;
    using System.Data.Odbc;
    using System.Runtime.InteropServices;
    using SqlOracleTool;
    using SqlTool;
    using UniClass;
    using UniConstProp;
    using WriLogClass;

    /// <summary>
    /// Clients can bind to this GUID, so changing it makes existing COM callers lose the interface.
    /// </summary>
    [ComVisible(true)]
    [Guid("F5B592B0-C11D-411B-BB51-45892060CBB5")]
    public interface UirTool_Interface {
        /// <summary>
        /// Late-bound callers invoke members by these DispId numbers, so renumbering breaks them.
        /// </summary>
        [DispId(1)]
        Boolean NactiVO_csv(ref String succesLog);
        [DispId(2)]
        string connectString { get; set; }
        [DispId(3)]
        int kodObce { get; set; }
        [DispId(4)]
        string nazevObce { get; set; }
        [DispId(5)]
        string fileCsv { get; set; }
        [DispId(6)]
        string fileLog { get; set; }
        [DispId(7)]
        string Uzivatel { get; set; }
        [DispId(8)]
        string TypDb { get; set; }
    }
    [ComVisible(true)]
    [Guid("94679BE7-3300-4B98-A40B-60CAF0DAEDC5")]
    public interface UirTool_InterfaceXML {
        [DispId(1)]
        Boolean NactiXmlVFR(ref String succesLog);
        [DispId(2)]
        string connectString { get; set; }
        [DispId(3)]
        int kodObce { get; set; }
        [DispId(4)]
        string nazevObce { get; set; }
        [DispId(5)]
        string fileXml { get; set; }
        [DispId(6)]
        string fileLog { get; set; }
        [DispId(7)]
        string Uzivatel { get; set; }
        [DispId(8)]
        string TypDb { get; set; }
        [DispId(9)]
        string fileXmlVo { get; set; }
        [DispId(10)]
        string cisloSoVo { get; set; }
        [DispId(11)]
        string uradNazev { get; set; }
        [DispId(12)]
        string uradAdresa { get; set; }
        [DispId(13)]
        string hodnotaNeurc { get; set; }
        [DispId(14)]
        string uradSoubor { get; set; }
        [DispId(15)]
        string uradJeORP { get; set; }
        [DispId(16)]
        string uradKodKraje { get; set; }
        [DispId(17)]
        string GetVersionDll { get; set; }
        [DispId(18)]
        string TypAkce { get; set; }
        [DispId(19)]
        Boolean zapisOverZR { get; set; }
        /// <summary>
        /// These members have no DispId attribute, so their dispatch identifiers are not pinned
        /// here.
        /// </summary>
        DateTime DatumXml { get; }
        Int32 DtPocetObj { get; }
        /// <summary>
        /// Each of the seventeen accessors from here on takes one Int32 radek.
        /// </summary>
        string objOkres(Int32 radek);
        string objObec(Int32 radek);
        string objMc(Int32 radek);
        string objCo(Int32 radek);
        string objUlice(Int32 radek);
        string objCd(Int32 radek);
        string objCdZnak(Int32 radek);
        string objCor(Int32 radek);
        string objCorP(Int32 radek);
        string objKuKod(Int32 radek);
        string objKu(Int32 radek);
        string objPsc(Int32 radek);
        string objKod(Int32 radek);
        DateTime objPlatiOd(Int32 radek);
        string objVoKod(Int32 radek);
        string objVo(Int32 radek);
        string objParcela(Int32 radek);
    }

}
