using Syvafen.Core;
using Syvafen.Core.Data;
using System.Collections.Generic;
using System.Diagnostics;

namespace Syvafen.Scheduler
{
  public class StartupParameters
  {
    /// <summary>
    /// Kod AISu
    /// </summary>
    public int KodAis { get; private set; }


    /// <summary>
    /// Jedna se o prepinac pro operace z IDM
    /// </summary>
    public bool NactiNotifikaceROB { get; private set; }

    public bool ZpracujNotifikaceROB { get; private set; }

    public bool NactiNotifikaceROS { get; private set; }

    public bool ZpracujNotifikaceROS { get; private set; }


    /// <summary>
    /// Prepinace pro operace s ROB z isvu
    /// </summary>
    public bool NactiNotifikaceROBAisv { get; private set; }

    /// <summary>
    /// nacteni a zpracovani dat z ROB z isvu
    /// </summary>
    public bool NactiAZpracujNotifikaceROB { get; private set; }

    public bool PrihlasNotifikaceFxROB { get; private set; }


    /// <summary>
    /// Jedna se o prepinac pro operace RUIAN
    /// </summary>
    public bool NactiNotifikaceRUIAN { get; private set; }

    /// <summary>
    /// Jedna se o prepinac pro operace RUIAN
    /// </summary>
    public bool NactiVoRUIAN { get; private set; }

    /// <summary>
    /// Jedna se o prepinac pro operace RUIAN
    /// </summary>
    public bool StahniSouboryRUIAN { get; private set; }

    /// <summary>
    /// Jedna se o prepinac pro operace RUIAN
    /// </summary>
    public bool NaplnDataRUIAN { get; private set; }

    /// <summary>
    /// Jedna se o prepinac pro operace RPP
    /// </summary>
    public bool AktualizujCiselnikyRPP { get; private set; }

    /// <summary>
    /// Jedna se o prepinac pro operace RPP
    /// </summary>
    public bool AktualizujMaticiRPP { get; private set; }


    /// <summary>
    /// Jedna se o prepinac pro kontrolu expirace certifikatu
    /// </summary>
    public bool ZjistiExpiraciCertifikatu { get; private set; }

    /// <summary>
    /// Parametr udavajici pocet dnu do expirace certifikatu pro zjisteni, zda se maji zasilat emailove notifikace adminum isvu.
    /// </summary>
    public int PocetDnu01 { get; private set; }

    /// <summary>
    /// Parametr udavajici pocet dnu do expirace certifikatu pro zjisteni, zda se maji zasilat email adminum isvu.
    /// </summary>
    public int PocetDnu02 { get; private set; }


    public List<string> UnknownParameters { get; private set; }


    private void SplitArg(string arg, out string paramName, out string paramValue)
    {
      // Colon, hyphen and equals all act as separators. A leading dash as in -kodAis=5 yields
      // three parts and the argument is treated as unknown.
      string[] parts = arg.Split(new char[] { ':', '-', '=' });
      switch (parts.Length)
      {
        case 1:
          paramName = parts[0];
          paramValue = string.Empty;
          break;
        case 2:
          paramName = parts[0];
          paramValue = parts[1];
          break;
        // An argument with more than one separator, such as a value containing a hyphen, is
        // rejected as a whole.
        default:
          paramName = string.Empty;
          paramValue = string.Empty;
          break;
      }
    }

    private void initialize()
    {
      KodAis = Core.Defaults.DefaultInt;
      UnknownParameters = new List<string>();
      ZjistiExpiraciCertifikatu = false;
      PocetDnu01 = Core.Defaults.DefaultInt;
      PocetDnu02 = Core.Defaults.DefaultInt;
      PrihlasNotifikaceFxROB = false;
    }

    public StartupParameters(string[] args)
    {
      initialize();
      foreach (string item in args)
      {
        SplitArg(item, out string paramName, out string paramValue);
        // A fresh configuration is read for every argument, because the ROB switches branch on
        // conf.AISV.
        var conf = new ApplicationConfig();

        switch (paramName.ToLower())
        {

          case "kodais":
            if (int.TryParse(paramValue, out int kodAis))
              KodAis = kodAis;
            break;


          case "nactinotifikacerob":
            // With AISV configured, nactiNotifikaceROB sets nothing, and the argument still does
            // not count as unknown.
            if (!conf.AISV)
              NactiNotifikaceROB = true;
            break;

          case "zpracujnotifikacerob":
            // Under AISV the same switch turns on the combined load-and-process operation instead
            // of processing alone.
            if (conf.AISV)
              NactiAZpracujNotifikaceROB = true;
            else
              ZpracujNotifikaceROB = true;
            break;


          // provedVse turns on the listed flags but leaves the ROS and AISV flags and certificate
          // expiry off.
          case "provedvse":
            NactiNotifikaceROB = true;
            ZpracujNotifikaceROB = true;
            NactiNotifikaceRUIAN = true;
            NactiVoRUIAN = true;
            StahniSouboryRUIAN = true;
            NaplnDataRUIAN = true;
            AktualizujCiselnikyRPP = true;
            AktualizujMaticiRPP = true;
            break;

          case "provedvsebezros":
            NactiNotifikaceROB = true;
            ZpracujNotifikaceROB = true;
            NactiNotifikaceRUIAN = true;
            StahniSouboryRUIAN = true;
            AktualizujCiselnikyRPP = true;
            AktualizujMaticiRPP = true;
            break;

          case "aktualizujruian":
            NactiNotifikaceRUIAN = true;
            StahniSouboryRUIAN = true;
            NaplnDataRUIAN = true;
            break;

          case "nactinotifikaceruian":
            NactiNotifikaceRUIAN = true;
            break;

          case "nactivoruian":
            NactiVoRUIAN = true;
            break;

          case "stahnisouboryruian":
            StahniSouboryRUIAN = true;
            break;

          case "naplndataruian":
            NaplnDataRUIAN = true;
            break;

          case "aktualizujrpp":
            AktualizujCiselnikyRPP = true;
            AktualizujMaticiRPP = true;
            break;
          case "aktualizujciselnikyrpp":
            AktualizujCiselnikyRPP = true;
            break;
          case "aktualizujmaticirpp":
            AktualizujMaticiRPP = true;
            break;

          case "expiracecertifikatu":
            ZjistiExpiraciCertifikatu = true;
            break;
          case "pocetdnu01":
            if (int.TryParse(paramValue, out int pocetDnu01))
              PocetDnu01 = pocetDnu01;
            break;
          case "pocetdnu02":
            if (int.TryParse(paramValue, out int pocetDnu02))
              PocetDnu02 = pocetDnu02;
            break;


          // The switch is recognised both in its correct spelling and in the older spelling with
          // a doubled syllable.
          case "nactinotififikacerobaisv":
          case "nactinotifikacerobaisv":
            NactiNotifikaceROBAisv = true;
            break;

          case "nactiazpracujnotifikacerob":
            NactiAZpracujNotifikaceROB = true;
            break;

          case "prihlasnotifikacefxrob":
            PrihlasNotifikaceFxROB = true;
            break;

          // These switches are recognised so that they are not reported as unknown, but they set
          // no flag.
          case "nactinotifikaceros":
            break;

          case "zpracujnotifikaceros":
            break;

          default:
            // Clearing the name marks the argument as unknown for the check below. An empty name
            // from SplitArg reaches the same path.
            paramName = string.Empty;
            break;
        }
        if (paramName == string.Empty)
        {
          Trace.TraceWarning("Neznámý parametr {0}", item);
          UnknownParameters.Add(item);
        }
      }
    }
  }
}
