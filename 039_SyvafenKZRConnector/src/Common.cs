/*
 * Turns the outcome of a register query into one of three status texts for a returned item. The
 * ROS method decides from the authorization token's permission for the item and from whether data
 * was filled. The ROB overloads accept state enums from several reply namespaces and convert the
 * two foreign StavType enums to IDM.ISZR.StavType by member name. They all funnel into one private
 * VypocteniStavu, which checks for filled data first and then the specified state. Each public
 * method starts its result at constOK before delegating.
 */
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector
{
    internal partial class Common
    {
        /// <summary>
        /// These are the status texts the methods below return, and callers receive these exact
        /// strings.
        /// </summary>
        internal const string constOK = "OK";
        internal const string constNeniPravo = "Není oprávnění";
        internal const string constNejsouData = "Nejsou data";
        /// <summary>
        /// Permission is checked before filled data. Without permission the result is
        /// constNeniPravo even when data was filled. With permission, jeNaplnena true gives constOK
        /// and false gives constNejsouData.
        /// </summary>
        internal static string VypocteniStavuISZRRos(AutorizacniToken autorizacniToken, enOpravneniROS opravneni, bool jeNaplnena)
        {
            string str = constOK;
            //nastavíme subjektu stav OK, protože to je default hodnotou
            if(autorizacniToken.JeOpravneniPolozky(opravneni))
            {
                if (jeNaplnena)
                {                    
                    str = constOK;                        
                }
                else
                {
                    str = constNejsouData;                        
                }
            }
            else
            {
               str = constNeniPravo;
            }
            return str;
        }

        internal static string VypocteniStavuISZRRob(AutorizacniToken autorizacniToken, bool stavSpecifed, IDM.ISZR.StavType stav, enOpravneniROB opravneni, bool jeNaplnena)
        {
            string str = constOK;
            // The ref argument carries constOK in. If the switch in VypocteniStavu matches none of
            // its cases, that value survives as the result, and the returned value and str end up
            // the same.
            str = VypocteniStavu(stavSpecifed, stav, jeNaplnena, ref str);
            return str;
        }
        internal static string VypocteniStavuISZRRob(AutorizacniToken autorizacniToken, bool stavSpecifed, KZR.ISZR.RobCtiAifo.StavType stav, enOpravneniROB opravneni, bool jeNaplnena)
        {
            string str = constOK;
            str = VypocteniStavu(stavSpecifed, stav, jeNaplnena, ref str);
            return str;            
        }

        internal static string VypocteniStavuISZRRob(AutorizacniToken autorizacniToken, bool stavSpecifed, KZR.ISZR.RobCtiAifo2.StavType stav, enOpravneniROB opravneni, bool jeNaplnena)
        {
            string str = constOK;
            str = VypocteniStavu(stavSpecifed, stav, jeNaplnena, ref str);
            return str;
        }

        internal static string VypocteniStavuISZRRob(AutorizacniToken autorizacniToken, bool stavSpecifed, enStavPlatnostZapisuPrvku stav, enOpravneniROB opravneni, bool jeNaplnena)
        {
            string str = constOK;
            // The incoming stav is not passed on, and the fixed IDM.ISZR.StavType.spravny goes to
            // VypocteniStavu instead. The result here therefore depends on stavSpecifed and
            // jeNaplnena alone.
            str = VypocteniStavu(stavSpecifed, IDM.ISZR.StavType.spravny, jeNaplnena, ref str);
            return str;
        }

        private static string VypocteniStavu(bool stavSpecifed, KZR.ISZR.RobCtiAifo.StavType stav, bool jeNaplnena, ref string strReturn)
        {
            // Converts by member name: stav.ToString() is parsed as an IDM.ISZR.StavType, so both
            // enums must share member names. Enum.Parse throws ArgumentException for a name that
            // is missing from the target enum.
            return VypocteniStavu(stavSpecifed, (IDM.ISZR.StavType)System.Enum.Parse(typeof(IDM.ISZR.StavType), stav.ToString()), jeNaplnena, ref strReturn);
        }

        private static string VypocteniStavu(bool stavSpecifed, KZR.ISZR.RobCtiAifo2.StavType stav, bool jeNaplnena, ref string strReturn)
        {
            return VypocteniStavu(stavSpecifed, (IDM.ISZR.StavType)System.Enum.Parse(typeof(IDM.ISZR.StavType), stav.ToString()), jeNaplnena, ref strReturn);
        }

        private static string VypocteniStavu(bool stavSpecifed, IDM.ISZR.StavType stav, bool jeNaplnena, ref string strReturn)
        {
            // Missing data wins over any state: jeNaplnena false gives constNejsouData whatever
            // stavSpecifed says. With data and no specified state the result is constOK. For
            // example, jeNaplnena true, stavSpecifed true and stav Item2 give constNeniPravo.
            if (jeNaplnena)
            {
                if (stavSpecifed)
                {                    
                    // Item maps to constOK, and Item1 through Item3 map to constNeniPravo. Any
                    // other member matches no case and leaves strReturn as the caller passed it
                    // in, which is constOK from every public overload.
                    switch (stav)
                    {
                        case IDM.ISZR.StavType.Item:
                            strReturn = constOK;
                            break;
                        case IDM.ISZR.StavType.Item1:
                            strReturn = constNeniPravo;
                            break;
                        case IDM.ISZR.StavType.Item2:
                            strReturn = constNeniPravo;    
                            break;
                        case IDM.ISZR.StavType.Item3:
                            strReturn = constNeniPravo;                    
                            break;
                    }                                        
                }
                else
                {
                    strReturn = constOK;
                }
            }
            else
            {
                strReturn = constNejsouData;
            }
            return strReturn;
        }
    }

    /// <summary>Validity of a register entry where the reply carries none; StavUplny = complete.</summary>
    internal enum enStavPlatnostZapisuPrvku
    {
        StavUplny
    }
}
