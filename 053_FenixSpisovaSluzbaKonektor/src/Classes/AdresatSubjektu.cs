using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Fenix.SpisovaSluzba.Konektor.Shared;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    public class AdresatSubjektu
    {
        public int Radek { get; set; }
        /// <summary>
        /// ID aplikační adresy
        /// </summary>
        public int Adresa { get; set; }
        /// <summary>
        /// ID trvalého pobytu
        /// 
        /// </summary>
        public int AdresaTrvala { get; set; }
        /// <summary>
        /// Část obce
        /// </summary>
        public string CastObec { get; set; }
        /// <summary>
        /// Část obce trvalé adresy
        /// 
        /// </summary>
        public string CastObecTrvala { get; set; }
        /// <summary>
        /// Dodací pošta
        /// </summary>
        public string DodaciPosta { get; set; }
        /// <summary>
        /// Dodací pošta trvalé adresy
        /// </summary>
        public string DodaciPostaTrvala { get; set; }
        /// <summary>
        /// IČ
        /// </summary>
        public decimal? Ic { get; set; }
        /// <summary>
        /// DIČ
        /// </summary>
        public string Dic { get; set; }
        /// <summary>
        /// Plátce DPH 
        /// </summary>
        public char PlDph { get; set; }
        /// <summary>
        /// Typ činnosti
        /// </summary>
        public int? TypCinnosti { get; set; }
        /// <summary>
        /// Evidenční číslo
        /// </summary>
        public string EvidencniCislo { get; set; }
        /// <summary>
        /// Evidenční číslo trvalé adresy
        /// </summary>
        public string EvidencniCisloTrvala { get; set; }
        /// <summary>
        /// Městská část
        /// </summary>
        public string MestskaCast { get; set; }
        /// <summary>
        /// Městská část trvalé adresy
        /// </summary>
        public string MestskaCastTrvala { get; set; }
        /// <summary>
        /// Obec
        /// </summary>
        public string Obec { get; set; }
        /// <summary>
        /// Obec trvalé adresy
        /// </summary>
        public string ObecTrvala { get; set; }
        /// <summary>
        /// Okres
        /// </summary>
        public string Okres { get; set; }
        /// <summary>
        /// Okres trvalé adresy
        /// </summary>
        public string OkresTrvala { get; set; }
        /// <summary>
        /// Orientační číslo
        /// </summary>
        public string OrientacniCislo { get; set; }
        /// <summary>
        /// Orientační číslo trvalé adresy
        /// </summary>
        public string OrientacniCisloTrvala { get; set; }
        /// <summary>
        /// Poštovní přihrádka
        /// </summary>
        public string PoBox { get; set; }
        /// <summary>
        /// Poštovní přihrádka trvalé adresy
        /// </summary>
        public string PoBoxTrvala { get; set; }
        /// <summary>
        /// Číslo domu
        /// </summary>
        public int? Cisdom { get; set; }
        /// <summary>
        /// Číslo domu trvalé adresy
        /// </summary>
        public int? CisdomTrvala { get; set; }
        /// <summary>
        /// Typ čísla domu
        /// </summary>
        public string TypCislaDomu { get; set; }
        /// <summary>
        /// Typ čísla domu trvalé adresy
        /// </summary>
        public string TypCislaDomuTrvala { get; set; }
        /// <summary>
        /// Typ Adresy
        /// </summary>
        public string TypAdresy { get; set; }
        /// <summary>
        /// Typ Adresy trvalé adresy
        /// </summary>
        public string TypAdresyTrvala { get; set; }
        /// <summary>
        /// Číslo popisné
        /// </summary>
        public string PopisneCislo { get; set; }
        /// <summary>
        /// Číslo popisné trvalé adresy
        /// </summary>
        public string PopisneCisloTrvala { get; set; }
        /// <summary>
        /// Název okresu
        /// </summary>
        public string NazOkr { get; set; }
        /// <summary>
        /// Název okresu trvalé adresy
        /// </summary>
        public string NazOkrTrvala { get; set; }
        /// <summary>
        /// Číslo bytu
        /// </summary>
        public string CisloBytu { get; set; }
        /// <summary>
        /// Číslo bytu trvalé adresy
        /// </summary>
        public string CisloBytuTrvala { get; set; }
        /// <summary>
        /// Znak čísla orientačního
        /// </summary>
        public string ZnakCisOrientacni { get; set; }
        /// <summary>
        /// Znak čísla orientačního trvalé adresy
        /// </summary>
        public string ZnakCisOrientacniTrvala { get; set; }
        /// <summary>
        /// Název městské části
        /// </summary>
        public string NazMesCast { get; set; }
        /// <summary>
        /// Název městské části trvalé adresy
        /// </summary>
        public string NazMesCastTrvala { get; set; }
        /// <summary>
        /// Číslo orientačního
        /// </summary>
        public short? CisOrientacni { get; set; }
        /// <summary>
        /// Číslo orientačního trvalé adresy
        /// </summary>
        public short? CisOrientacniTrvala { get; set; }
        /// <summary>
        /// Poznámka subjektu
        /// </summary>
        public string PoznamkaSubjektu { get; set; }
        /// <summary>
        /// Poznámka adresy
        /// </summary>
        public string PoznamkaAdresy { get; set; }
        /// <summary>
        /// Poznámka trvalé adresy
        /// </summary>
        public string PoznamkaAdresyTrvala { get; set; }
        /// <summary>
        /// PSČ
        /// </summary>
        public int? Psc { get; set; }
        /// <summary>
        /// PSČ trvalé adresy
        /// </summary>
        public int? PscTrvala { get; set; }
        /// <summary>
        /// Ulice
        /// </summary>
        public string Ulice { get; set; }
        /// <summary>
        /// Ulice trvalé adresy
        /// </summary>
        public string UliceTrvala { get; set; }
        /// <summary>
        /// Země
        /// </summary>
        public string Zeme { get; set; }
        /// <summary>
        /// Země trvalé adresy
        /// </summary>
        public string ZemeTrvala { get; set; }
        /// <summary>
        /// Datum narození
        /// </summary>
        public Nullable<DateTime> DatumNarozeni { get; set; }
        /// <summary>
        /// Jméno
        /// </summary>
        public string Jmeno { get; set; }
        /// <summary>
        /// Obchodní název
        /// </summary>
        public string ObchodniNazev { get; set; }
        /// <summary>
        /// Osloveni
        /// </summary>
        public string Osloveni { get; set; }
        /// <summary>
        /// Příjmení
        /// </summary>
        public string Prijmeni { get; set; }
        /// <summary>
        /// Titul před
        /// </summary>
        public string TitulPred { get; set; }
        /// <summary>
        /// Titul za
        /// </summary>
        public string TitulZa { get; set; }
        /// <summary>
        /// Místo narození
        /// </summary>
        public string MistoNarozeni { get; set; }
        /// <summary>
        /// Typ subjektu
        /// </summary>
        public string TypSubjektu { get; set; }
        public string AdresaKomplet { get; set; }

        public string AdresaKompletTrvala { get; set; }

        public string NazevKomplet { get; set; }
        /// <summary>
        /// Email
        /// </summary>
        public string Email { get; set; }
        /// <summary>
        /// ID datové schránky
        /// </summary>
        public string IdDb { get; set; }
        /// <summary>
        /// Stav posláno na adresu
        /// </summary>
        public bool Check { get; set; }
        /// <summary>
        /// ID způsobu vypravení
        /// </summary>
        public int ZpusobVypraveniId { get; set; }
        /// <summary>
        /// Text způsobu vypravení
        /// </summary>
        public string ZpusobVypraveniText { get; set; }
        /// <summary>
        /// Způsob vypravení stav Stav posláno na adresu
        /// </summary>
       public bool ZpusVypraveniStav { get; set; }
        /// <summary>
        /// Adresa vypravení výchozí
        /// </summary>
        public EnAdresaVypraveni AdresaVypraveni { get; set; }
        public string AdresaVypraveniText { get; set; }
        /// <summary>
        /// Organizace Typ
        /// </summary>
        public EnFenixSubejktTyp? organizaceTyp { get; set; }
        /// <summary>
        /// ID organizace
        /// </summary>
        public int organizace { get; set; }
        /// <summary>
        /// PSC Zahraniční
        /// </summary>
        public string PscZahranicni { get; set; }
        /// <summary>
        /// Číslo domu zahraniční
        /// </summary>
        public string CisdomZahranicni { get; set; }
        /// <summary>
        /// Stát
        /// </summary>
        public string Stat { get; set; }
        /// <summary>
        /// PSC Zahraniční Trvalá
        /// </summary>
        public string PscZahranicniTrvala { get; set; }
        /// <summary>
        /// Číslo domu zahraniční Trvalá
        /// </summary>
        public string CisdomZahranicniTrvala { get; set; }
        /// <summary>
        /// Stát Trvalá
        /// </summary>
        public string StatTrvala { get; set; }
        /// <summary>
        /// Adresa vypravení vysledný text
        /// </summary>
        public List<string> EnAdresaVypraveniText { get; set; } = new List<string>();
        /// <summary>
        /// Konstruktor pro inicializaci adresáta subjektu
        /// </summary>
        public AdresatSubjektu()
        {
            // AdresaKompletTrvala is not set here and stays null until NastavAdresu is called.
            Adresa = default;
            AdresaTrvala = default;
            CisOrientacni = 0;
            CisOrientacniTrvala = 0;
            CastObec = string.Empty;
            Dic = string.Empty;
            DodaciPosta = string.Empty;
            EvidencniCislo = string.Empty;
            MestskaCast = string.Empty;
            Obec = string.Empty;
            Okres = string.Empty;
            OrientacniCislo = string.Empty;
            PoBox = string.Empty;
            TypCislaDomu = string.Empty;
            TypAdresy = string.Empty;
            PopisneCislo = string.Empty;
            NazOkr = string.Empty;
            CisloBytu = string.Empty;
            ZnakCisOrientacni = string.Empty;
            NazMesCast = string.Empty;
            PoznamkaSubjektu = string.Empty;
            Ulice = string.Empty;
            Zeme = string.Empty;
            Jmeno = string.Empty;
            ObchodniNazev = string.Empty;
            Osloveni = string.Empty;
            Prijmeni = string.Empty;
            TitulPred = string.Empty;
            TitulZa = string.Empty;
            MistoNarozeni = string.Empty;
            PoznamkaAdresy = string.Empty;
            AdresaKomplet = string.Empty;
            NazevKomplet = string.Empty;
            Email = string.Empty;
            IdDb = string.Empty;
            CastObecTrvala = string.Empty;
            DodaciPostaTrvala = string.Empty;
            EvidencniCisloTrvala = string.Empty;
            MestskaCastTrvala = string.Empty;
            ObecTrvala = string.Empty;
            OkresTrvala = string.Empty;
            OrientacniCisloTrvala = string.Empty;
            PoBoxTrvala = string.Empty;
            TypCislaDomuTrvala = string.Empty;
            TypAdresyTrvala = string.Empty;
            PopisneCisloTrvala = string.Empty;
            NazOkrTrvala = string.Empty;
            CisloBytuTrvala = string.Empty;
            ZnakCisOrientacniTrvala = string.Empty;
            NazMesCastTrvala = string.Empty;
            UliceTrvala = string.Empty;
            PscZahranicni = string.Empty;
            CisdomZahranicni = string.Empty;
            Stat = string.Empty;
            PscZahranicniTrvala = string.Empty;
            CisdomZahranicniTrvala = string.Empty;
            StatTrvala = string.Empty;
            // By default the recipient is marked as sending to the address, with the
            // default-address option preselected. AdresaVypraveniText has to be kept in step when
            // AdresaVypraveni changes.
            Check = true;
            AdresaVypraveni = EnAdresaVypraveni.PoustatNaVychoziAdresu;
            AdresaVypraveniText = AdresaVypraveni.GetDescription();
            ZpusobVypraveniId= default;
            organizace = default;
        }
        /// <summary>
        /// Metoda pro nastavení adresy
        /// </summary>
        public void NastavAdresu()
        {
            AdresaKomplet = string.Empty;
            AdresaKompletTrvala = string.Empty;
            // Only "Z" selects the foreign layout; any other value, empty or null included, falls
            // through to the domestic layout below.
            if ((!string.IsNullOrWhiteSpace(TypAdresy)) && TypAdresy == "Z")
            {
                if (!(String.IsNullOrWhiteSpace(Ulice)))
                    AdresaKomplet += NormalizeWhitespace(Ulice);
                // The foreign house number, postcode and country are appended even when empty, so
                // the separators still appear. E.g. with only Stat "CZ" set, the result trims to
                // ", , CZ".
                AdresaKomplet += " " + CisdomZahranicni;
                AdresaKomplet += ", " + PscZahranicni;
                if (!string.IsNullOrWhiteSpace(Obec))
                    AdresaKomplet += " " + NormalizeWhitespace(Obec);
                AdresaKomplet += ", " + Stat;
                if (AdresaKomplet != string.Empty)
                    AdresaKomplet = AdresaKomplet.Trim();
            }
            else
            {
                // CastObec stands in for the street only when Ulice is blank, so a village without
                // streets still gets a locality before the house number.
                if (!(String.IsNullOrWhiteSpace(Ulice)))
                {
                    AdresaKomplet += NormalizeWhitespace(Ulice);
                }
                else
                {
                    if (!String.IsNullOrWhiteSpace(CastObec))
                        AdresaKomplet += NormalizeWhitespace(CastObec);
                }

                // A null Cisdom compares as false here, so it is skipped like zero.
                if (Cisdom > 0)
                {
                    // For "E" the marker " č.ev." goes before the number. E.g. Cisdom 12 gives
                    // "... č.ev. 12".
                    if (!(string.IsNullOrWhiteSpace(TypCislaDomu)) && (TypCislaDomu == "E"))
                        AdresaKomplet += " č.ev.";
                    AdresaKomplet += " " + Cisdom;
                }
                // The orientation number follows the house number after "/", or stands alone after
                // a space. E.g. Ulice "Dlouhá", Cisdom 12, CisOrientacni 3, ZnakCisOrientacni "a",
                // Psc 11000 and Obec "Praha" give "Dlouhá 12/3a, 11000 Praha".
                if ((CisOrientacni ?? 0) > 0)
                {
                    if (Cisdom > 0)
                        AdresaKomplet += "/";
                    else
                        AdresaKomplet += " ";
                    AdresaKomplet += CisOrientacni;
                    if (!string.IsNullOrWhiteSpace(ZnakCisOrientacni))
                        AdresaKomplet += NormalizeWhitespace(ZnakCisOrientacni);
                }
                // Psc is an int, so leading zeros are not kept in the text.
                if (Psc != null)
                    AdresaKomplet += ", " + NormalizeWhitespace(Psc.ToString());
                if (!string.IsNullOrWhiteSpace(Obec))
                    AdresaKomplet += " " + NormalizeWhitespace(Obec);
                // The Trim removes the leading space or comma left when the street and the
                // locality part are both blank.
                if (AdresaKomplet != string.Empty)
                    AdresaKomplet = AdresaKomplet.Trim();
            }
            // The permanent address uses the same rules as the delivery address, applied to the
            // *Trvala fields.
            if ((!string.IsNullOrWhiteSpace(TypAdresyTrvala)) && TypAdresyTrvala == "Z")
            {
                if (!(String.IsNullOrWhiteSpace(UliceTrvala)))
                    AdresaKompletTrvala += NormalizeWhitespace(UliceTrvala);
                AdresaKompletTrvala += " " + CisdomZahranicniTrvala;
                AdresaKompletTrvala += ", " + PscZahranicniTrvala;
                if (!String.IsNullOrWhiteSpace(ObecTrvala))
                    AdresaKompletTrvala += " " + NormalizeWhitespace(ObecTrvala);
                AdresaKompletTrvala += ", " + StatTrvala;
                if (AdresaKompletTrvala != string.Empty)
                    AdresaKompletTrvala = AdresaKompletTrvala.Trim();
            }
            else
            {
                if (!(String.IsNullOrWhiteSpace(UliceTrvala)))
                {
                    AdresaKompletTrvala += NormalizeWhitespace(UliceTrvala);
                }
                else
                {
                    if (!String.IsNullOrWhiteSpace(CastObecTrvala))
                        AdresaKompletTrvala += NormalizeWhitespace(CastObecTrvala);
                }

                if (CisdomTrvala > 0)
                {
                    if (!(string.IsNullOrWhiteSpace(TypCislaDomuTrvala)) && (TypCislaDomuTrvala == "E"))
                        AdresaKompletTrvala += " č.ev.";
                    AdresaKompletTrvala += " " + CisdomTrvala;
                }
                if ((CisOrientacniTrvala ?? 0) > 0)
                {
                    if (CisdomTrvala > 0)
                        AdresaKompletTrvala += "/";
                    else
                        AdresaKompletTrvala += " ";
                    AdresaKompletTrvala += CisOrientacniTrvala;
                    if (!string.IsNullOrWhiteSpace(ZnakCisOrientacniTrvala))
                        AdresaKompletTrvala += NormalizeWhitespace(ZnakCisOrientacniTrvala);
                }
                if (PscTrvala != null)
                    AdresaKompletTrvala += ", " + NormalizeWhitespace(PscTrvala.ToString());
                if (!string.IsNullOrWhiteSpace(ObecTrvala))
                    AdresaKompletTrvala += " " + NormalizeWhitespace(ObecTrvala);
                if (AdresaKompletTrvala != string.Empty)
                    AdresaKompletTrvala = AdresaKompletTrvala.Trim();
            }

            // A non-empty ObchodniNazev takes precedence over the personal name. With no trade
            // name, both Jmeno and Prijmeni must be non-null, or NazevKomplet stays empty. A blank
            // Jmeno leaves a leading space, which the Trim removes.
            NazevKomplet = string.Empty;
            if (ObchodniNazev != string.Empty && ObchodniNazev != null)
                NazevKomplet += ObchodniNazev.TrimEnd();
            else if (Jmeno != null && Prijmeni != null)
                NazevKomplet += Jmeno.TrimEnd() + " " + Prijmeni.TrimEnd();
            if (NazevKomplet != string.Empty)
                NazevKomplet = NazevKomplet.Trim();
            // The order of the offered options follows the declaration order of the enum values.
            // An option is skipped when its delivery target is blank. Values not named here are
            // always offered.
            List<EnAdresaVypraveni> list = Enum.GetValues(typeof(EnAdresaVypraveni)).Cast<EnAdresaVypraveni>().ToList();
            // EnAdresaVypraveniText is appended to and never cleared, so each further call adds
            // the descriptions again, producing duplicates. Call this method after the address
            // fields are set, because the option filter reads the AdresaKomplet values it has just
            // built.
            foreach (var item in list)
            {
                if (item == EnAdresaVypraveni.PoustetNaVychoziDatovouSchranku && (IdDb == null || IdDb.TrimEnd() == ""))
                {
                    continue;
                }
                else if (item == EnAdresaVypraveni.PoustetNaVychoziEmail && (Email == null || Email.TrimEnd() == ""))
                {
                    continue;
                }
                else if (item == EnAdresaVypraveni.PoustatNaVychoziAdresu && (AdresaKomplet == null || AdresaKomplet.TrimEnd() == ""))
                {
                    continue;
                }
                else if (item == EnAdresaVypraveni.PoustatNaVychoziTrvalouAdresu && (AdresaKompletTrvala == null || AdresaKompletTrvala.TrimEnd() == ""))
                {
                    continue;
                }
                else { EnAdresaVypraveniText.Add(item.GetDescription()); }
            }
        }
        /// <summary>
        /// Normalizuje bílé znaky
        /// </summary>
        /// <param name="input">Text</param>
        /// <returns></returns>
        private string NormalizeWhitespace(string input)
        {
            // For null or whitespace-only input, this returns an empty string. Otherwise it trims
            // the text and collapses each run of whitespace, tabs and line breaks included, into a
            // single space.
            if (string.IsNullOrWhiteSpace(input))
                return string.Empty;
            return Regex.Replace(input.Trim(), @"\s+", " ");
        }
    }
}
