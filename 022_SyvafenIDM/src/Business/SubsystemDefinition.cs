/*
 * Supplies the fixed lists of application codes and descriptions that make up the two known
 * subsystems, FenixI and FenixNet. SubsystemAuthorization uses these lists to decide which codes
 * belong to a subsystem. GetDefinition picks a list by a case-insensitive name match and rejects
 * any other name.
 */
using System;
using System.Xml.Serialization;

namespace Syvafen.IDM.Business
{
    public class SubsystemDefinition
    {
        private const string fenixIName = "FenixI";
        private const string fenixNetName = "FenixNet";
        /// <summary>
        /// Created together with the object; the Build methods fill this same collection rather
        /// than replacing it.
        /// </summary>
        private ApplicationDescriptionCollection contents = new ApplicationDescriptionCollection();

        public static string FenixIName { get { return fenixIName; } }
        public static string FenixNetName { get { return fenixNetName; } }

        public ApplicationDescriptionCollection Contents
        {
            get { return contents; }
        }

        /// <summary>
        /// Example: "fenixnet" matches FenixNetName under the current culture and returns
        /// BuildFenixNet(). The name must not be null, because Equals is called on it;
        /// SubsystemAuthorization rejects blank names before they reach this method.
        /// </summary>
        public static SubsystemDefinition GetDefinition(string knownSubsystemName)
        {
            if (knownSubsystemName.Equals(
                    FenixIName, StringComparison.CurrentCultureIgnoreCase))
                return BuildFenixI();

            if (knownSubsystemName.Equals(
                    FenixNetName, StringComparison.CurrentCultureIgnoreCase))
                return BuildFenixNet();

            throw new ArgumentException(
                      string.Format("Neznámý subsystém \"{0}\".", knownSubsystemName),
                      "knownSubsystemName");
        }

        /// <summary>
        /// Each call builds a new instance, so a caller can change its Contents without affecting
        /// later calls.
        /// </summary>
        public static SubsystemDefinition BuildFenixI()
        {
            // Contents has no setter, so this nested initializer calls Add on the existing
            // collection once for each entry.
            return new SubsystemDefinition()
            {
                Contents =
            {
                new ApplicationDescription("BAN", "Banka"),
                new ApplicationDescription("CES", "Spouštěč ADVICE Centrální evidence smluv"),
                new ApplicationDescription("ESD", "E-komunikace se sociálními dávkami"),
                new ApplicationDescription("KDD", "Kniha vydaných faktur"),
                new ApplicationDescription("KDF", "Kniha došlých faktur"),
                new ApplicationDescription("KPP", "Kniha platebních příkazů"),
                new ApplicationDescription("MAJ", "Majetek"),
                new ApplicationDescription("MTZ", "Sklady"),
                new ApplicationDescription("OBJ", "Objednávky"),
                new ApplicationDescription("POH", "Pohledávky a místní poplatky"),
                new ApplicationDescription("POK", "Pokladna"),
                new ApplicationDescription("RUV", "Rozpočet"),
                new ApplicationDescription("RZP", "Rozpouštění nákladů a výnosů"),
                new ApplicationDescription("SCH", "Schvalování"),
                new ApplicationDescription("UCA", "Účetnictví"),
                new ApplicationDescription("UCV", "Výkaznictví"),
                new ApplicationDescription("USP", "Účetnictví státu - přenosy"),
                new ApplicationDescription("SAU", "Správa aplikací a uživatelů"),
                new ApplicationDescription("MAT", "Matrika"),
                new ApplicationDescription("REN", "Registr nemovitostí"),
                new ApplicationDescription("ROB", "Registr obyvatel"),
                new ApplicationDescription("UIR", "Územně identifikační registr"),
                new ApplicationDescription("VOL", "Organizace voleb")
            }
            };
        }

        /// <summary>
        /// Its .NET codes are separate strings, so they never match the similarly named codes in
        /// FenixI.
        /// </summary>
        public static SubsystemDefinition BuildFenixNet()
        {
            return new SubsystemDefinition()
            {
                Contents =
            {
                new ApplicationDescription("PRE", "Přestupky"),
                new ApplicationDescription("SIZ", "Silniční zákon"),
                new ApplicationDescription("STU", "Stavební úřad"),
                new ApplicationDescription("VHP", "Výherní hrací přístroje"),
                new ApplicationDescription("VOZ", "Vodní zákon"),
                new ApplicationDescription("PDE", "Podací deník"),
                new ApplicationDescription("ROB.NET", "Registr obyvatel NET"),
                new ApplicationDescription("RES.NET", "Registr ekonomických subjektů NET"),
                new ApplicationDescription("UIR.NET", "Územně identifikační registr NET")
            }
            };
        }
    }
}
