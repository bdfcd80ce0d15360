/*
 * Represents one row of the kdf_adresa table and turns it into postal address text. Naplnit reads
 * a row by id through GetStructure, the database reader and _naplnit. InsertWithId goes the other
 * way through _fillStructureWithData and an insert statement. GetAdresa picks one of several line
 * layouts depending on which of street, part of town, town, delivery post office and P.O. box are
 * filled, and builds the pieces with GetAdresaCislo, GetPSCProAdresu and GetPostaProAdresu.
 * AdresaJednoradkova joins those lines into one string, and the char properties are exposed to COM
 * through string wrappers that accept exactly one character.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

using Syvafen.Fenix.Pohl.ComInterfaces;

namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// ComClass from Microsoft.VisualBasic takes the class, interface and event GUIDs in that
    /// order, and COM clients bind to them; ComDefaultInterface makes IAdresa the interface those
    /// clients see.
    /// </summary>
    [
        ComClass("C530BD22-D01F-4E8A-8A97-62CEC848CAA9", "422DB97E-5DD7-4649-9ABB-F10A813A2B9A", "AF7E289F-6B69-48A8-8E90-C429396B999D"),
        ComDefaultInterface(typeof(IAdresa))
    ]
    public class Adresa : BoInstance, IAdresa
    {
        /// <summary>
        /// Set only by the constructors, by Naplnit through _naplnit and by InsertWithId; the -1
        /// from the parameterless constructor means no row has been loaded or inserted yet.
        /// </summary>
        public int AdresaId { get; private set; }
        /// <summary>
        /// Postal code kept as a number; 0 means none, and GetPSCProAdresu then prints an empty
        /// string.
        /// </summary>
        public int PSC { get; set; }
        public string ObecNazev { get; set; }
        public string CastObceNazev { get; set; }
        public string UliceNazev { get; set; }
        public int CisloDomovni { get; set; }
        public char CisloDomovniZnak { get; set; }
        /// <summary>
        /// COM-facing string view of CisloDomovniZnak. The setter stores the single character of a
        /// one-character string, so "a" becomes 'a', while "" or "ab" throws PohlException; a null
        /// string fails on Length before that check is reached.
        /// </summary>
        string IAdresa.CisloDomovniZnak
        {
            get { return this.CisloDomovniZnak.ToString(); }
            set { if (value.Length != 1) { throw new PohlException("CisloDomovniZnak může být pouze jeden znak"); } else { this.CisloDomovniZnak = value[0]; } }
        }
        public short CisloOrientacni { get; set; }
        public char CisloOrientacniZnak { get; set; }
        /// <summary>
        /// Same one-character rule as the house-number wrapper, applied here to the
        /// orientation-number letter.
        /// </summary>
        string IAdresa.CisloOrientacniZnak
        {
            get { return this.CisloOrientacniZnak.ToString(); }
            set { if (value.Length != 1) { throw new PohlException("CisloOrientacniZnak může být pouze jeden znak"); } else { this.CisloOrientacniZnak = value[0]; } }
        }
        public string MestskaCast { get; set; }
        public string DodaciPosta { get; set; }
        public string POBox { get; set; }
        public char TypAdresy { get; set; }
        /// <summary>
        /// Same one-character rule, applied to the address type code.
        /// </summary>
        string IAdresa.TypAdresy
        {
            get { return this.TypAdresy.ToString(); }
            set { if (value.Length != 1) { throw new PohlException("TypAdresy může být pouze jeden znak"); } else { this.TypAdresy = value[0]; } }
        }
        public string CisloBytu { get; set; }
        public string OkresNazev { get; set; }
        public string Prostrednik { get; set; }
        public DateTime PlatnostOd { get; set; }
        public int IdCentralniRegistr { get; set; }
        public int IdLokalniRegistr { get; set; }
        public DateTime CentralniRegistrAktualizace { get; set; }
        public DateTime LokalniRegistrAktualizace { get; set; }
        public string DorucovaciAdresaPostovniPrihradka { get; set; }
        public string DorucovaciAdresaDorucovaciSchanka { get; set; }

        /// <summary>
        /// Builds the kdf_adresa column list with table-qualified names, pairing each column with
        /// its value from a fresh instance (AdresaId -1, all others at type defaults). Naplnit uses
        /// it for the select list and InsertWithId uses it for the insert. A new column therefore
        /// has to be added here, in _fillStructureWithData and in _naplnit, under the same name and
        /// with the same type.
        /// </summary>
        internal static Core.ColumnValueList GetStructure()
        {
            Adresa item = new Adresa();
            return new Core.ColumnValueList(){
                new Core.ColumnValue("kdf_adresa.adresa", item.AdresaId),
                new Core.ColumnValue("kdf_adresa.psc", item.PSC),
                new Core.ColumnValue("kdf_adresa.obec", item.ObecNazev),
                new Core.ColumnValue("kdf_adresa.nazco", item.CastObceNazev),
                new Core.ColumnValue("kdf_adresa.ulice", item.UliceNazev),
                new Core.ColumnValue("kdf_adresa.cisdom", item.CisloDomovni),
                new Core.ColumnValue("kdf_adresa.znakdc", item.CisloDomovniZnak),
                new Core.ColumnValue("kdf_adresa.ciso", item.CisloOrientacni),
                new Core.ColumnValue("kdf_adresa.porc", item.CisloOrientacniZnak),
                new Core.ColumnValue("kdf_adresa.nazmescast", item.MestskaCast),
                new Core.ColumnValue("kdf_adresa.dodaci_posta", item.DodaciPosta),
                new Core.ColumnValue("kdf_adresa.po_box", item.POBox),
                new Core.ColumnValue("kdf_adresa.typ_adresy", item.TypAdresy),
                new Core.ColumnValue("kdf_adresa.cislo_bytu", item.CisloBytu),
                new Core.ColumnValue("kdf_adresa.naz_okr", item.OkresNazev),
                new Core.ColumnValue("kdf_adresa.prostrednik", item.Prostrednik),
                new Core.ColumnValue("kdf_adresa.platnost_od", item.PlatnostOd),
                new Core.ColumnValue("kdf_adresa.id_centralni_reg", item.IdCentralniRegistr),
                new Core.ColumnValue("kdf_adresa.id_lokalni_reg", item.IdLokalniRegistr),
                new Core.ColumnValue("kdf_adresa.centralni_reg_aktualizace", item.CentralniRegistrAktualizace),
                new Core.ColumnValue("kdf_adresa.lokalni_reg_aktualizace", item.LokalniRegistrAktualizace),
                new Core.ColumnValue("kdf_adresa.doruc_adr_postovni_prihradka", item.DorucovaciAdresaPostovniPrihradka),
                new Core.ColumnValue("kdf_adresa.doruc_adr_dodavaci_schranka", item.DorucovaciAdresaDorucovaciSchanka)
            };
        }

        /// <summary>
        /// Copies every property into the entry of the same name in a list from GetStructure, with
        /// each generic argument matching the property's declared type.
        /// </summary>
        private void _fillStructureWithData(Core.ColumnValueList col)
        {
            col.SetValue<int>("kdf_adresa.adresa", this.AdresaId);
            col.SetValue<int>("kdf_adresa.psc", this.PSC);
            col.SetValue<string>("kdf_adresa.obec", this.ObecNazev);
            col.SetValue<string>("kdf_adresa.nazco", this.CastObceNazev);
            col.SetValue<string>("kdf_adresa.ulice", this.UliceNazev);
            col.SetValue<int>("kdf_adresa.cisdom", this.CisloDomovni);
            col.SetValue<char>("kdf_adresa.znakdc", this.CisloDomovniZnak);
            col.SetValue<short>("kdf_adresa.ciso", this.CisloOrientacni);
            col.SetValue<char>("kdf_adresa.porc", this.CisloOrientacniZnak);
            col.SetValue<string>("kdf_adresa.nazmescast", this.MestskaCast);
            col.SetValue<string>("kdf_adresa.dodaci_posta", this.DodaciPosta);
            col.SetValue<string>("kdf_adresa.po_box", this.POBox);
            col.SetValue<char>("kdf_adresa.typ_adresy", this.TypAdresy);
            col.SetValue<string>("kdf_adresa.cislo_bytu", this.CisloBytu);
            col.SetValue<string>("kdf_adresa.naz_okr", this.OkresNazev);
            col.SetValue<string>("kdf_adresa.prostrednik", this.Prostrednik);
            col.SetValue<DateTime>("kdf_adresa.platnost_od", this.PlatnostOd);
            col.SetValue<int>("kdf_adresa.id_centralni_reg", this.IdCentralniRegistr);
            col.SetValue<int>("kdf_adresa.id_lokalni_reg", this.IdLokalniRegistr);
            col.SetValue<DateTime>("kdf_adresa.centralni_reg_aktualizace", this.CentralniRegistrAktualizace);
            col.SetValue<DateTime>("kdf_adresa.lokalni_reg_aktualizace", this.LokalniRegistrAktualizace);
            col.SetValue<string>("kdf_adresa.doruc_adr_postovni_prihradka", this.DorucovaciAdresaPostovniPrihradka);
            col.SetValue<string>("kdf_adresa.doruc_adr_dodavaci_schranka", this.DorucovaciAdresaDorucovaciSchanka);
        }

        /// <summary>
        /// Reverse of _fillStructureWithData: reads every column back into the properties, AdresaId
        /// included, once FillDataFromRecord has loaded the row into the list.
        /// </summary>
        private void _naplnit(Core.ColumnValueList col)
        {
            this.AdresaId = col.GetValue<int>("kdf_adresa.adresa");
            this.PSC = col.GetValue<int>("kdf_adresa.psc");
            this.ObecNazev = col.GetValue<string>("kdf_adresa.obec");
            this.CastObceNazev = col.GetValue<string>("kdf_adresa.nazco");
            this.UliceNazev = col.GetValue<string>("kdf_adresa.ulice");
            this.CisloDomovni = col.GetValue<int>("kdf_adresa.cisdom");
            this.CisloDomovniZnak = col.GetValue<char>("kdf_adresa.znakdc");
            this.CisloOrientacni = col.GetValue<short>("kdf_adresa.ciso");
            this.CisloOrientacniZnak = col.GetValue<char>("kdf_adresa.porc");
            this.MestskaCast = col.GetValue<string>("kdf_adresa.nazmescast");
            this.DodaciPosta = col.GetValue<string>("kdf_adresa.dodaci_posta");
            this.POBox = col.GetValue<string>("kdf_adresa.po_box");
            this.TypAdresy = col.GetValue<char>("kdf_adresa.typ_adresy");
            this.CisloBytu = col.GetValue<string>("kdf_adresa.cislo_bytu");
            this.OkresNazev = col.GetValue<string>("kdf_adresa.naz_okr");
            this.Prostrednik = col.GetValue<string>("kdf_adresa.prostrednik");
            this.PlatnostOd = col.GetValue<DateTime>("kdf_adresa.platnost_od");
            this.IdCentralniRegistr = col.GetValue<int>("kdf_adresa.id_centralni_reg");
            this.IdLokalniRegistr = col.GetValue<int>("kdf_adresa.id_lokalni_reg");
            this.CentralniRegistrAktualizace = col.GetValue<DateTime>("kdf_adresa.centralni_reg_aktualizace");
            this.LokalniRegistrAktualizace = col.GetValue<DateTime>("kdf_adresa.lokalni_reg_aktualizace");
            this.DorucovaciAdresaPostovniPrihradka = col.GetValue<string>("kdf_adresa.doruc_adr_postovni_prihradka");
            this.DorucovaciAdresaDorucovaciSchanka = col.GetValue<string>("kdf_adresa.doruc_adr_dodavaci_schranka");
        }

        /// <summary>
        /// Loads this instance from the kdf_adresa row whose key is adresaId. Zero is rejected
        /// before any query is built; any other value, negatives included, goes into the WHERE
        /// clause as it is.
        /// </summary>
        public void Naplnit(int adresaId)
        {
            if (adresaId.Equals(0))
            {
                throw new PohlException("adresaId nesmí být nula");
            }

            Core.ColumnValueList col = GetStructure();
            // The id is formatted into the SQL text as an integer, and the select list comes from
            // the same column list that FillDataFromRecord fills afterwards.
            string SQL = string.Format("Select {0} From kdf_adresa Where kdf_adresa.adresa = {1}", col.GetSqlColumns(), adresaId);

            System.Data.IDataReader record = DbServer.ProvestSqlDotaz(SQL);
            try
            {
                // Only the first row is read. If there is no row, a PohlException naming the id is
                // thrown and the properties keep their previous values.
                if (record.Read().Equals(false))
                {
                    throw new PohlException("Nepodařilo se načíst adresu pro AdresaID = {0}", adresaId);
                }
                else
                {
                    col.FillDataFromRecord(record);
                    this._naplnit(col);
                }
            }
            finally
            {
                // Closes the reader whether loading succeeded or threw. If ProvestSqlDotaz itself
                // throws, this block is never reached, because the try begins after that call.
                if (record != null)
                {
                    record.Close();
                }
            }
        }

        /// <summary>
        /// Inserts this address under an id supplied by the caller instead of generating one.
        /// AdresaId is set first so that _fillStructureWithData writes it into the column list, and
        /// it stays set even if the insert fails.
        /// </summary>
        public void InsertWithId(int id)
        {
            this.AdresaId = id;

            Core.ColumnValueList col = GetStructure();
            this._fillStructureWithData(col);

            string SQL = string.Format("Insert Into kdf_adresa ({0}) values ({1})", col.GetSqlColumns(), col.GetSqlValues());
            DbServer.ProvestSqlPrikaz(SQL);
        }

        /// <summary>
        /// Builds the house-number text. A house-number letter of E in either case marks a
        /// registration number: CisloDomovni 12, CisloOrientacni 5 and letter 'a' give "č. evid.
        /// 12/5a", and CisloOrientacni 0 gives just "č. evid. 12". Otherwise, a zero house number
        /// prints only the orientation part ("5a"), a zero orientation number prints only the house
        /// number ("123"), and both numbers together give "123/5a".
        /// </summary>
        public string GetAdresaCislo()
        {
            StringBuilder AdresaCislo = new StringBuilder();
            if (this.CisloDomovniZnak.ToString().ToUpper().Equals("E"))
            {
                AdresaCislo.AppendFormat("č. evid. {0}", this.CisloDomovni);
                if (!this.CisloOrientacni.Equals(0))
                {
                    AdresaCislo.AppendFormat("/{0}{1}", this.CisloOrientacni, this.CisloOrientacniZnak);
                }
            }
            else if (this.CisloDomovni.Equals(0))
            {
                AdresaCislo.AppendFormat("{0}{1}", this.CisloOrientacni, this.CisloOrientacniZnak);
            }
            else if (this.CisloOrientacni.Equals(0))
            {
                AdresaCislo.Append(this.CisloDomovni);
            }
            else
            {
                AdresaCislo.AppendFormat("{0}/{1}{2}", this.CisloDomovni, this.CisloOrientacni, this.CisloOrientacniZnak);
            }
            
            return AdresaCislo.ToString();
        }

        /// <summary>
        /// Formats the postal code with a space before its last two digits, so 11000 becomes "110
        /// 00"; a code of 0 gives an empty string.
        /// </summary>
        private string GetPSCProAdresu()
        {
            string sPsc = string.Empty;
            if (!this.PSC.Equals(0))
            {
                sPsc = this.PSC.ToString("### ##");
            }

            return sPsc;
        }

        /// <summary>
        /// Supplies the name for the postal-code line: the trimmed delivery post office when it has
        /// any non-space text, otherwise the trimmed town name.
        /// </summary>
        private string GetPostaProAdresu()
        {
            if (!string.IsNullOrWhiteSpace(this.DodaciPosta))
            {
                return this.DodaciPosta.Trim();
            }
            else
            {
                return this.ObecNazev.Trim();
            }
        }

        /// <summary>
        /// Returns the trimmed part-of-town name when it is filled, otherwise the trimmed town
        /// name; used for the first line of addresses without a street.
        /// </summary>
        private string GetCastObecNeboObec()
        {
            if (!string.IsNullOrWhiteSpace(this.CastObceNazev))
            {
                return this.CastObceNazev.Trim();
            }
            else
            {
                return this.ObecNazev.Trim();
            }
        }

        /// <summary>
        /// Returns the address as separate lines. The outer test is whether a street is filled. The
        /// inner tests compare names case-insensitively with Contains, so a part of town "Praha 5"
        /// counts as including the town "Praha". The last line is the postal code followed by the
        /// post name, or by nothing when uvadetNazevPosty is false; only one street-less branch may
        /// leave that line out.
        /// </summary>
        private List<string> GetAdresa(bool uvadetNazevPosty)
        {
            List<string> RetAdresa = new List<string>();
            if (string.IsNullOrWhiteSpace(this.UliceNazev))
            {
                // No street here. When the part of town is blank or already includes the town
                // name, the first line names only one of them through GetCastObecNeboObec. An
                // empty town name also lands here, because every string contains the empty string.
                if (string.IsNullOrWhiteSpace(this.CastObceNazev) || (this.CastObceNazev.Trim().ToUpper().Contains(this.ObecNazev.Trim().ToUpper())))
                {
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("{0} {1}", this.GetCastObecNeboObec(), this.GetAdresaCislo()));
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                        RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                    }
                    else
                    {
                        RetAdresa.Add(string.Format("{0} {1}", this.GetCastObecNeboObec(), this.GetAdresaCislo()));
                        RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                    }
                }
                else if (this.DodaciPosta.Trim().ToUpper().Contains(this.ObecNazev.Trim().ToUpper()))
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.CastObceNazev.Trim(), this.GetAdresaCislo()));
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
                else
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.CastObceNazev.Trim(), this.GetAdresaCislo()));
                    RetAdresa.Add(this.ObecNazev.Trim());
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    if (!string.IsNullOrWhiteSpace(this.DodaciPosta) || this.PSC.CompareTo(0) > 0)
                    {
                        RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                    }
                }
            }
            else if (this.CastObceNazev.Trim().ToUpper().Contains(this.ObecNazev.Trim().ToUpper()))
            {
                // When the post office also includes the part of town, the part is not repeated;
                // otherwise it gets its own line under the street.
                if (this.DodaciPosta.Trim().ToUpper().Contains(this.CastObceNazev.Trim().ToUpper()))
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
                else if (string.IsNullOrWhiteSpace(this.CastObceNazev))
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox).Trim());
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
                else
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    RetAdresa.Add(this.CastObceNazev.Trim());
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
            }
            else if (this.DodaciPosta.Trim().ToUpper().Contains(this.ObecNazev.Trim().ToUpper()))
            {
                if (string.IsNullOrWhiteSpace(this.CastObceNazev))
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
                else
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    RetAdresa.Add(this.CastObceNazev.Trim());
                    if (!string.IsNullOrWhiteSpace(this.POBox.Trim()))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
            }
            else
            {
                // A street is present, and neither the part of town nor the post office includes
                // the town name.
                if (string.IsNullOrWhiteSpace(this.CastObceNazev))
                {
                    if (string.IsNullOrWhiteSpace(this.DodaciPosta))
                    {
                        RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                        // With no post office, the town appears as a separate line only when there
                        // is a P.O. box, placed above the box line. Otherwise it shows only on the
                        // postal-code line, through the fallback in GetPostaProAdresu.
                        if(!string.IsNullOrWhiteSpace(this.POBox))
                        {
                            RetAdresa.Add(this.ObecNazev.Trim());
                            RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                        }
                        RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                    }
                    else
                    {
                        RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                        RetAdresa.Add(this.ObecNazev.Trim());
                        if (!string.IsNullOrWhiteSpace(this.POBox.Trim()))
                        {
                            RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                        }
                        RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                    }
                }
                else
                {
                    RetAdresa.Add(string.Format("{0} {1}", this.UliceNazev.Trim(), this.GetAdresaCislo()));
                    // Town and part of town share one line, joined by " - ", or by ", " when
                    // either name already contains a hyphen. So "Ústí nad Labem" and "Střekov"
                    // give "Ústí nad Labem - Střekov", while "Frýdek-Místek" and "Místek" give
                    // "Frýdek-Místek, Místek".
                    RetAdresa.Add(string.Format("{0}{2}{1}", this.ObecNazev.Trim(), this.CastObceNazev.Trim(), (this.ObecNazev.Contains("-") || this.CastObceNazev.Contains("-") ? ", " : " - ")));
                    if (!string.IsNullOrWhiteSpace(this.POBox))
                    {
                        RetAdresa.Add(string.Format("P.O. Box {0}", this.POBox.Trim()));
                    }
                    RetAdresa.Add(string.Format("{0} {1}", this.GetPSCProAdresu(), (uvadetNazevPosty ? this.GetPostaProAdresu() : string.Empty)));
                }
            }
            return RetAdresa;
        }

        /// <summary>
        /// Joins the lines from GetAdresa with ", " and leaves out the post name. A street line
        /// "Dlouhá 12/5a" and code 11000 therefore come out as "Dlouhá 12/5a, 110 00" followed by
        /// the line's trailing separator space.
        /// </summary>
        public string AdresaJednoradkova()
        {
            return string.Join(", ", this.GetAdresa(false));
        }

        /// <summary>
        /// AdresaId -1 marks an instance not yet loaded or inserted. GetStructure takes its
        /// template values from an instance built by this constructor.
        /// </summary>
        public Adresa()
        {
            this.AdresaId = -1;
        }

        /// <summary>
        /// Naplni adresu pro zadaneho platce
        /// </summary>
        internal Adresa(Platce platce)
            : this()
        {
            // Loads at once, so a payer whose AdresaId is 0 makes construction throw the
            // PohlException from Naplnit.
            this.Naplnit(platce.AdresaId);
        }
    }
}
