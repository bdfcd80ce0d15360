using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Web.Mvc;
using Syvafen.KZR.Business;

namespace Syvafen.Browser.Models
{
    /// <summary>
    /// Shared query parameters; the address, person, business and AISEO filters all derive from
    /// this class, and each List property supplies the options for the matching par_ or flt_ value.
    /// </summary>
    public class ParamDotazu
    {
        /// <summary>
        /// Důvod dotazu
        /// </summary>
        [Display(Name = "Důvod / účel")]
        public string par_Reason { get; set; }

        /// <summary>
        /// Option lists are not posted back with the form, so they have to be filled again before
        /// the view is rendered a second time.
        /// </summary>
        public List<SelectListItem> ReasonList { get; set; }


        /// <summary>
        /// Agenda
        /// </summary>
        [Required]
        [Display(Name = "Agenda")]
        public String par_Agenda { get; set; }
        /// <summary>
        /// par_Agenda and par_Cinnost are both Required; without them a query fails validation.
        /// </summary>
        public List<SelectListItem> AgendaList { get; set; }

        /// <summary>
        /// Činnost
        /// </summary>
        [Required]
        [Display(Name = "Činnost")]
        public String par_Cinnost { get; set; }
        /// <summary>
        /// The chosen activity is sent as a string code together with the agenda and the purpose.
        /// </summary>
        public List<SelectListItem> CinnostList { get; set; }

        /// <summary>
        /// Max. počet vrácených záznamů
        /// </summary>
        [Required]
        [Display(Name = "Max. počet vrácených záznamů")]
        public String par_RecordNumber { get; set; }
        /// <summary>
        /// par_RecordNumber holds the limit as a string, so any numeric use needs parsing and must
        /// cope with text that is not a number.
        /// </summary>
        public List<SelectListItem> RecordsList { get; set; }


        /// <summary>
        /// Druh dokladu
        /// </summary>
        [Display(Name = "Druh dokladu")]
        public String flt_DruhDokladu { get; set; }
        /// <summary>
        /// flt_DruhDokladu and flt_CisloDokladu work as a pair that identifies a document.
        /// </summary>
        public List<SelectListItem> DokladList { get; set; }

        /// <summary>
        /// Číslo dokladu
        /// </summary>
        [Display(Name = "Číslo dokladu")]
        public String flt_CisloDokladu { get; set; }

        /// <summary>
        /// Datová schránka
        /// </summary>
        [Display(Name = "Datová schránka")]
        public String flt_Idds { get; set; }

        /// <summary>
        /// parametr pro ukládání přihlášeného registru
        /// </summary>
        public int pom_registr { get; set; } 

        /// <summary>
        /// parametr pro ukládání zvoleného důvodu a úmyslně používám deprecated property na zachytávání javascriptu
        /// </summary>
        public string pom_duvod { get; set; }

        /// <summary>
        /// parametr pro identifikaci prvního submitu (POST)
        /// </summary>
        public Boolean chkSetText { get; set; }
    }

    /// <summary>
    /// Nastavení dotazu RoB 
    /// </summary>
    public class FiltrRob : FiltrAdresa
    {
        /// <summary>
        /// Jméno
        /// </summary>
        [Display(Name = "Jméno")]
        public string flt_Jmeno { get; set; }

        /// <summary>
        /// Příjmení
        /// </summary>
        [Display(Name = "Příjmení")]
        public String flt_Prijmeni { get; set; }


        // RODNE PRIJMENI
        /// <summary>
        /// Rodné příjmení
        /// </summary>
        [Display(Name = "Rodné příjmení")]
        public String flt_RodnePrijmeni { get; set; }


        /// <summary>
        /// Datum narozeni
        /// </summary>
        [Display(Name = "Datum narození")]
        [DisplayFormat(DataFormatString = "{0:dd.MM.yy}")]
        public DateTime? flt_NarozeniDatum { get; set; }

        /// <summary>
        /// Datum úmrtí
        /// </summary>
        [Display(Name = "Datum úmrtí")]
        [DisplayFormat(DataFormatString = "{0:dd.MM.yy}")]
        public DateTime? flt_UmrtiDatum { get; set; }
    }


    /// <summary>
    /// Nastavení dotazu Adresa
    /// </summary>
    public class FiltrAdresa : ParamDotazu
    {
        /// <summary>
        /// Obec
        /// </summary>
        [Display(Name = "Obec")]
        public String flt_Obec { get; set; }

        /// <summary>
        /// Cast Obci
        /// </summary>
        [Display(Name = "Část obce")]
        public String flt_CastObce { get; set; }

        /// <summary>
        /// Ulice
        /// </summary>
        [Display(Name = "Ulice")]
        public String flt_Ulice { get; set; }

        /// <summary>
        /// Cislo Domovni
        /// </summary>
        [Display(Name = "Číslo domovní")]
        public int? flt_CisloDomovni { get; set; }

        /// <summary>
        /// Cislo Orientacni
        /// </summary>
        [Display(Name = "Číslo orientační / písmeno")]
        public int? flt_CisloOrientacni { get; set; }

        /// <summary>
        /// Cislo Orientacni
        /// </summary>
        [Display(Name = "Číslo orientační písmeno")]
        public String flt_CisloOrientacniPismeno { get; set; }

        /// <summary>
        /// Psc
        /// </summary>
        [Display(Name = "PSČ")]
        public int? flt_PSC { get; set; }

        /// <summary>
        /// Okres
        /// </summary>
        [Display(Name = "Okres")]
        public String flt_Okres { get; set; }

        /// <summary>
        /// Typ adresy
        /// </summary>
        [Display(Name = "Typ")]
        public EnTypCislaDomovniho? flt_TypCislaDomovniho { get; set; }

        /// <summary>
        /// MOMC
        /// </summary>
        [Display(Name = "Název MOMC")]
        public String flt_MOMCNazev { get; set; }

        /// <summary>
        /// RUIAN
        /// </summary>
        [Display(Name = "Kód RUIAN")]
        public int? flt_AdresniMistoKod { get; set; }
    }


    /// <summary>
    /// Nastavení dotazu Ekonomické subjekty
    /// </summary>
    public class FiltrRos : FiltrAdresa
    {
        /// <summary>
        /// Obchodní název
        /// </summary>
        [Display(Name = "Obchodní název")]
        public string flt_ObchodNazev { get; set; }

        /// <summary>
        /// ICO
        /// </summary>
        [Display(Name = "IČO")]
        public int? flt_Ico { get; set; }
    }


    /// <summary>
    /// Nastavení dotazu AISEO
    /// </summary>
    public class FiltrAiseo : FiltrAdresa
    {
        /// <summary>
        /// Jméno
        /// </summary>
        [Display(Name = "Jméno")]
        public string flt_Jmeno { get; set; }

        /// <summary>
        /// Příjmení
        /// </summary>
        [Display(Name = "Příjmení")]
        public String flt_Prijmeni { get; set; }

        /// <summary>
        /// Rodné Příjmení
        /// </summary>
        [Display(Name = "Rodné Příjmení")]
        public String flt_RodnePrijmeni { get; set; }

        /// <summary>
        /// Rodné číslo
        /// </summary>
        [Display(Name = "Rodné číslo")]
        public String flt_RodneCislo { get; set; }

        /// <summary>
        /// Datum narození
        /// </summary>
        [Display(Name = "Datum narození")]
        [DisplayFormat(DataFormatString = "{0:dd.MM.yy}")]
        public DateTime? flt_NarozeniDatum { get; set; }
    }
}
