/*
 * Builds and reads the AIFO maps used in ISZR calls, in several generated variants of the same map
 * and item types. Each PridejAifo overload appends one Guid to a map as a 17-byte global AIFO,
 * which is the Guid's 16 bytes followed by a CRC-8 byte from the nested Crc8 helper. It gives that
 * entry the next local number and returns the number. The DejAifo overloads do the reverse: they
 * find the entry with a given local number, drop the trailing byte and rebuild the Guid. The only
 * shared state is the CRC lookup table, which is built once and then only read; OverTokeny is a
 * separate guard that rejects tokens not in a success state.
 */
using System;
using System.Web;
using System.Reflection;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniCommon
    {
        /// <summary>
        /// Table-driven CRC-8 that shifts the most significant bit first, starts from 0 and applies
        /// no final XOR. The polynomial is given by the constant below.
        /// </summary>
        private static class Crc8
        {
            /// <summary>
            /// Holds 256 entries, indexed by the current CRC register XOR the next input byte. The
            /// static constructor fills it before any call can read it, and nothing writes to it
            /// afterwards.
            /// </summary>
            private static byte[] table;
            // x^8 + x^7 + x^6 + x^4 + x^2 + 1
            private const byte poly = 0xd5;

            /// <summary>
            /// Folds the bytes in order, so the same bytes in a different order give a different
            /// result. Passing one array to the params parameter uses that array directly.
            /// </summary>
            internal static byte ComputeChecksum(params byte[] bytes)
            {
                byte crc = 0;
                // A null or empty input skips the loop and returns the initial value 0.
                if (bytes != null && bytes.Length > 0)
                {
                    foreach (byte b in bytes)
                    {
                        // The register is only 8 bits wide, so one step of the MSB-first update is
                        // just a lookup of register XOR byte. For a single input byte b the result
                        // is table[b], because the register starts at 0.
                        crc = table[crc ^ b];
                    }

                }
                return crc;
            }
            /// <summary>
            /// The runtime runs this exactly once, before the first access to the class, so
            /// concurrent first callers see a complete table.
            /// </summary>
            static Crc8()
            {
                table = new byte[256];
                for (int i = 0; i < 256; ++i)
                {
                    // temp is an int, so bits shifted past bit 7 are kept rather than lost. Left
                    // shifts never move them back into the low byte, so the final byte cast gives
                    // the same result as 8-bit arithmetic.
                    int temp = i;
                    for (int j = 0; j < 8; ++j)
                    {
                        // Only bit 7 decides whether the polynomial is XORed in; any higher bits
                        // left by earlier shifts are ignored here.
                        if ((temp & 0x80) != 0)
                        {
                            temp = (temp << 1) ^ poly;
                        }
                        else
                        {
                            temp <<= 1;
                        }
                    }
                    // Worked example for i = 1: seven plain shifts bring the bit to 0x80. The
                    // eighth step gives 0x100 XOR 0xD5 = 0x1D5, and the cast keeps 0xD5. For i = 0
                    // the entry stays 0.
                    table[i] = (byte)temp;
                }
            }
        }

        /// <summary>
        /// Ověří přítomnost tokenů
        /// </summary>
        internal static void OverTokeny(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken = null)
        {
            // A null token is not checked at all. Only a token that is present and whose state is
            // not the success value causes a throw, and the login token is checked before the
            // authorization token.
            if (prihlasovaciToken != null && prihlasovaciToken.StavAutentizace != enStavAutentizace.UspesnePrihlaseni)
            {
                throw new InvalidOperationException(string.Format("Ais není úspěšně přihlášen - stav: {0}", prihlasovaciToken.StavAutentizace));
            }
            // The message includes both the state and its description text, so the caller's
            // exception shows why authorization failed.
            if (autorizacniToken != null && autorizacniToken.StavAutorizace != enStavAutorizace.OK)
            {
                throw new InvalidOperationException(string.Format("Autorizace oprávnění nebyla úspěšná - stav: {0}, Popis: {1}", autorizacniToken.StavAutorizace, autorizacniToken.PopisStavu));
            }
        }
        /// <summary>
        /// Přidá lokální a globální aifo do mapyAifo, které lze následně předat na ISZR
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref MapaAifoType mapaAifo, Guid aifo)
        {
            // The map is passed by ref so that a map created here for a null argument reaches the
            // caller. Later calls can then keep appending to that same object.
            if (mapaAifo == null)
            {
                mapaAifo = new MapaAifoType();
                mapaAifo.Items = new PrevodAifoType[0];
            }

            // The load flags are set only when the map has no entries yet, so a map that already
            // has items keeps whatever flags it carries.
            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            // Array.Resize allocates a new, longer array and copies the old entries. The map still
            // points at the old array until Items is reassigned below.
            PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<PrevodAifoType>(ref items, items.Length + 1);

            // Guid.ToByteArray returns 16 bytes, and the DejAifo overloads rebuild the Guid from
            // these same bytes with new Guid(byte[]). The round trip therefore yields the same
            // Guid.
            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            // Growing to 17 bytes keeps the first 16 and adds one zero byte. That byte is then
            // overwritten with the checksum of the 16 Guid bytes, computed before the resize.
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            PrevodAifoType newItem = new PrevodAifoType();
            // Unlike OverTokeny, this code reads both tokens without a null check, so both must be
            // supplied here. The agenda code comes from the authorization token and the AIS code
            // from the login token.
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new LokalniAifoType();
            // The local number is the array length after the resize, not a value derived from
            // existing entries. Example: starting from a null map, the first call yields 1 and the
            // second yields 2, which DejAifo later uses as the lookup key.
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            // After each call, lokalniAifoOd is one past the number just assigned. Example: after
            // the entry numbered 2 it is 3.
            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            // The new entry goes into the slot that the resize added at the end. Reassigning Items
            // is what makes the map hold the longer array.
            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            // Callers keep this number to find the same Guid later with DejAifo on the matching
            // map type.
            return newItem.LokalniAifo.Value;
        }
        
        /// <summary>
        /// Same steps as the overload above, for the IszrUlozMapaAifo map and item types. Any
        /// change to numbering, flags or the checksum layout has to be made in every PridejAifo
        /// overload.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref IszrUlozMapaAifo.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new IszrUlozMapaAifo.MapaAifoType();
                mapaAifo.Items = new IszrUlozMapaAifo.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            IszrUlozMapaAifo.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<IszrUlozMapaAifo.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;       

            // Item and local-number objects are created from this map's own type family, because
            // the generated types of different services cannot be mixed.
            IszrUlozMapaAifo.PrevodAifoType newItem = new IszrUlozMapaAifo.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new IszrUlozMapaAifo.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;          
            
            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the RobCtiHromadneAifo types. The returned number is the new item count,
        /// and lokalniAifoOd is set one higher.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref RobCtiHromadneAifo.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new RobCtiHromadneAifo.MapaAifoType();
                mapaAifo.Items = new RobCtiHromadneAifo.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            RobCtiHromadneAifo.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<RobCtiHromadneAifo.PrevodAifoType>(ref items, items.Length + 1);

            // The global AIFO again has 17 bytes: the Guid's 16 bytes in ToByteArray order, then
            // the CRC-8 byte.
            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            RobCtiHromadneAifo.PrevodAifoType newItem = new RobCtiHromadneAifo.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new RobCtiHromadneAifo.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the RobCtiHromadneAifo2 types. A null map is replaced by a new empty one
        /// before the first append.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref RobCtiHromadneAifo2.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new RobCtiHromadneAifo2.MapaAifoType();
                mapaAifo.Items = new RobCtiHromadneAifo2.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            RobCtiHromadneAifo2.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<RobCtiHromadneAifo2.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            RobCtiHromadneAifo2.PrevodAifoType newItem = new RobCtiHromadneAifo2.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new RobCtiHromadneAifo2.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the RobCtiAifo types. Both tokens must be non-null, since their codes are
        /// copied into every item.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref RobCtiAifo.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new RobCtiAifo.MapaAifoType();
                mapaAifo.Items = new RobCtiAifo.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            RobCtiAifo.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<RobCtiAifo.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            RobCtiAifo.PrevodAifoType newItem = new RobCtiAifo.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new RobCtiAifo.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the RobCtiAifo2 types. The load flags change only when the map was empty
        /// on entry.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref RobCtiAifo2.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new RobCtiAifo2.MapaAifoType();
                mapaAifo.Items = new RobCtiAifo2.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            RobCtiAifo2.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<RobCtiAifo2.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            RobCtiAifo2.PrevodAifoType newItem = new RobCtiAifo2.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new RobCtiAifo2.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the OrgPrihlasAifo types. The returned value is the new item's 1-based
        /// position when the map has been built only by these calls.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref OrgPrihlasAifo.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new OrgPrihlasAifo.MapaAifoType();
                mapaAifo.Items = new OrgPrihlasAifo.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            OrgPrihlasAifo.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<OrgPrihlasAifo.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            OrgPrihlasAifo.PrevodAifoType newItem = new OrgPrihlasAifo.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new OrgPrihlasAifo.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the OrgOdhlasAifo types. The Items array is replaced by a one-longer copy
        /// on every call.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref OrgOdhlasAifo.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new OrgOdhlasAifo.MapaAifoType();
                mapaAifo.Items = new OrgOdhlasAifo.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            OrgOdhlasAifo.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<OrgOdhlasAifo.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            OrgOdhlasAifo.PrevodAifoType newItem = new OrgOdhlasAifo.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new OrgOdhlasAifo.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }

        /// <summary>
        /// Same steps for the AiseoCtiAifo2 types. DejAifo has a matching overload for this map
        /// type that reads the entries back.
        /// </summary>
        internal static int PridejAifo(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, ref AiseoCtiAifo2.MapaAifoType mapaAifo, Guid aifo)
        {
            if (mapaAifo == null)
            {
                mapaAifo = new AiseoCtiAifo2.MapaAifoType();
                mapaAifo.Items = new AiseoCtiAifo2.PrevodAifoType[0];
            }

            if (mapaAifo.Items.Length == 0)
            {
                mapaAifo.nacistData = true;
                mapaAifo.nacistDataSpecified = true;
                mapaAifo.lokalniAifoOdSpecified = true;
            }

            AiseoCtiAifo2.PrevodAifoType[] items = mapaAifo.Items;
            Array.Resize<AiseoCtiAifo2.PrevodAifoType>(ref items, items.Length + 1);

            byte[] bAifo = aifo.ToByteArray();
            //výpočet crc a přidání crc na 17 pozici pro vložení do ISZR
            byte crc = Crc8.ComputeChecksum(bAifo);
            Array.Resize(ref bAifo, 17);
            bAifo[16] = crc;

            AiseoCtiAifo2.PrevodAifoType newItem = new AiseoCtiAifo2.PrevodAifoType();
            newItem.agenda = autorizacniToken.KodAgenda;
            newItem.ais = prihlasovaciToken.KodAis;
            newItem.LokalniAifo = new AiseoCtiAifo2.LokalniAifoType();
            newItem.LokalniAifo.Value = items.Length;
            newItem.GlobalniAifo = bAifo;

            mapaAifo.lokalniAifoOd = newItem.LokalniAifo.Value + 1;

            items[items.Length - 1] = newItem;
            mapaAifo.Items = items;
            return newItem.LokalniAifo.Value;
        }


        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Guid.Empty is the result for a null map, for null Items and when no entry has the
            // requested number. A stored Guid.Empty gives the same result as no match.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                // A linear scan in array order, so cost grows with the number of entries.
                foreach (PrevodAifoType item in mapaAifo.Items)
                {
                    // The first entry with a matching number wins. A duplicate number later in the
                    // array is never reached.
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        // The local copy lets the resize produce a separate array, so the item's
                        // stored bytes keep their length.
                        byte[] bAifo = item.GlobalniAifo;
                        // Shrinking a 17-byte value to 16 drops the trailing CRC byte without
                        // checking it. A shorter value is padded with zeros, so the Guid
                        // constructor always receives exactly 16 bytes.
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        /// <typeparam name="TMapaAifo">Typ mapy AIFO (MapaAifoType)</typeparam>
        /// <typeparam name="TPrevodAifo">Typ prvku mapy AIFO (PrevodAifoType)</typeparam>
        /// <param name="mapaAifo">Mapa AIFO</param>
        /// <param name="lokalniAifo">Lokální AIFO</param>
        /// <returns>Globální AIFO nebo Empty</returns>
        public static Guid DejAifo<TMapaAifo, TPrevodAifo>(TMapaAifo mapaAifo, int lokalniAifo) 
            where TMapaAifo : class
            where TPrevodAifo : class
        {
            // Reflection-based lookup for any map whose properties are named Items, LokalniAifo,
            // Value and GlobalniAifo. TPrevodAifo does not appear among the parameters, so callers
            // must name both type arguments explicitly.
            Guid aifo = Guid.Empty;
            if (mapaAifo == null) return aifo;

            var mapaType = typeof(TMapaAifo);
            // GetProperty runs on the compile-time type argument, not on the runtime type of the
            // object passed in. A missing Items property yields Guid.Empty instead of an
            // exception.
            var itemsProp = mapaType.GetProperty("Items");
            
            if (itemsProp == null) return aifo;

            // The as cast succeeds only if Items really holds a TPrevodAifo array. Naming the
            // wrong item type therefore ends the search with Guid.Empty.
            var items = itemsProp.GetValue(mapaAifo) as TPrevodAifo[];
            if (items == null) return aifo;

            foreach (var item in items)
            {
                var prevodType = typeof(TPrevodAifo);
                var lokalniAifoProp = prevodType.GetProperty("LokalniAifo");
                
                if (lokalniAifoProp == null) continue;

                var lokalniAifoObj = lokalniAifoProp.GetValue(item);
                if (lokalniAifoObj == null) continue;

                var valueProp = lokalniAifoObj.GetType().GetProperty("Value");
                if (valueProp == null) continue;

                // The boxed Value is unboxed to a nullable int, so a null Value just fails the
                // comparison. A Value of a different numeric type would throw
                // InvalidCastException.
                var value = (int?)valueProp.GetValue(lokalniAifoObj);
                if (value == lokalniAifo)
                {
                    var globalniAifoProp = prevodType.GetProperty("GlobalniAifo");
                    // A matching entry whose type lacks GlobalniAifo, or whose bytes are null,
                    // does not end the search. The loop moves on to later entries.
                    if (globalniAifoProp == null) continue;

                    var bAifo = globalniAifoProp.GetValue(item) as byte[];
                    if (bAifo != null)
                    {
                        // Drops the trailing CRC byte, as in the typed overloads, before the Guid
                        // constructor reads 16 bytes.
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }

            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        /// <typeparam name="TMapaAifo">Typ mapy AIFO</typeparam>
        /// <param name="mapaAifo">Mapa AIFO</param>
        /// <param name="lokalniAifo">Lokální AIFO</param>
        /// <returns>Globální AIFO nebo Empty</returns>
        public static Guid DejAifo<TMapaAifo>(TMapaAifo mapaAifo, int lokalniAifo) where TMapaAifo : class
        {
            // Needs only the map type argument. Items are examined through their runtime type, so
            // any array element type with the expected property names works.
            Guid aifo = Guid.Empty;
            if (mapaAifo == null) return aifo;

            var mapaType = typeof(TMapaAifo);
            var itemsProp = mapaType.GetProperty("Items");
            
            if (itemsProp == null) return aifo;

            // Casting to System.Array accepts an array of any element type, in contrast to the
            // TPrevodAifo[] cast in the two-parameter version.
            var items = itemsProp.GetValue(mapaAifo) as System.Array;
            if (items == null) return aifo;

            foreach (var item in items)
            {
                // Null array slots are skipped before any property is read from them.
                if (item == null) continue;

                // Properties are looked up on each element's actual type, so an array holding
                // different item types is handled entry by entry.
                var itemType = item.GetType();
                var lokalniAifoProp = itemType.GetProperty("LokalniAifo");
                
                if (lokalniAifoProp == null) continue;

                var lokalniAifoObj = lokalniAifoProp.GetValue(item);
                if (lokalniAifoObj == null) continue;

                var valueProp = lokalniAifoObj.GetType().GetProperty("Value");
                if (valueProp == null) continue;

                // A null Value does not match any number. Example: entries with Values 1 and 2,
                // searched with 2, return the Guid from the second entry's first 16 bytes.
                var value = (int?)valueProp.GetValue(lokalniAifoObj);
                if (value == lokalniAifo)
                {
                    // If the matching entry has no GlobalniAifo property or null bytes, the scan
                    // continues with later entries. The result stays Guid.Empty if no later entry
                    // succeeds.
                    var globalniAifoProp = itemType.GetProperty("GlobalniAifo");
                    if (globalniAifoProp == null) continue;

                    var bAifo = globalniAifoProp.GetValue(item) as byte[];
                    if (bAifo != null)
                    {
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }

            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RobCtiPodleUdaju2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RobCtiPodleUdaju2 map: first entry with the requested local
            // number, trailing byte dropped, otherwise Guid.Empty.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RobCtiPodleUdaju2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RobCtiHromadneAifo2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Reads maps filled by the RobCtiHromadneAifo2 PridejAifo overload. The number
            // returned there is the key expected here.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RobCtiHromadneAifo2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RosCtiIco.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RosCtiIco map. A null map or null Items returns Guid.Empty
            // without scanning.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RosCtiIco.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RosCtiSeznamIco.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RosCtiSeznamIco map. Each entry is compared by its
            // LokalniAifo.Value until the first match.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RosCtiSeznamIco.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RobCtiPodleUdaju.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RobCtiPodleUdaju map. The stored 17 bytes are cut to 16 on a
            // separate array, so the item itself is left as it was.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RobCtiPodleUdaju.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(AiseoCtiAifo2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Reads maps filled by the AiseoCtiAifo2 PridejAifo overload and turns the requested
            // entry back into the Guid that was added.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (AiseoCtiAifo2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the AiseoCtiPodleUdaju2 map. An unknown local number yields
            // Guid.Empty.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (AiseoCtiPodleUdaju2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RobCtiHromadneAifo.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Pairs with the RobCtiHromadneAifo PridejAifo overload. The first entry carrying the
            // number is the one converted.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RobCtiHromadneAifo.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(AiseoZtotozneni.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the AiseoZtotozneni map. The CRC byte at index 16 is discarded
            // without being compared to a fresh checksum.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (AiseoZtotozneni.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }


        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RosCtiPodleUdaju2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RosCtiPodleUdaju2 map, with the same first-match scan and
            // 16-byte truncation as the other typed overloads.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RosCtiPodleUdaju2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RosCtiSeznamIco2.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RosCtiSeznamIco2 map. A null map, null Items or a missing
            // number all return Guid.Empty.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RosCtiSeznamIco2.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }

        /// <summary>
        /// Získá globální aifom na základě lokálního aifa, se kterým bylo při aplikaci mapy aifa pracováno na ISZR
        /// </summary>
        public static Guid DejAifo(RobCtiZmeny.MapaAifoType mapaAifo, int lokalniAifo)
        {
            // Typed lookup for the RobCtiZmeny map. Stored values shorter than 16 bytes are
            // zero-padded by the resize before the Guid is built.
            Guid aifo = Guid.Empty;
            if (mapaAifo != null && mapaAifo.Items != null)
            {
                foreach (RobCtiZmeny.PrevodAifoType item in mapaAifo.Items)
                {
                    if (item.LokalniAifo.Value == lokalniAifo)
                    {
                        byte[] bAifo = item.GlobalniAifo;
                        Array.Resize(ref bAifo, 16);
                        aifo = new Guid(bAifo);
                        break;
                    }
                }
            }
            return aifo;
        }
    }
}
