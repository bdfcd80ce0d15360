using Syvafen.Fenix.Pohl.Business;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// COM-facing contract for one payment. Amounts and symbols are marshalled as Currency.
    /// </summary>
    public interface ISplatka
    {
        /// <summary>
        /// Platnost data
        /// </summary>
        [ComVisible(true)]
        System.DateTime PlatnostKDatu
        {
            get;
        }

        /// <summary>
        /// Identifikator v databazi
        /// </summary>
        [ComVisible(true)]
        int SplatkaId { get; set; }

        /// <summary>
        /// Evidencni rok
        /// </summary>
        [ComVisible(true)]
        short Rok { get; set; }

        /// <summary>
        /// Identifikator platce
        /// </summary>
        [ComVisible(true)]
        decimal Ico
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Variabilni symbol
        /// </summary>
        [ComVisible(true)]
        decimal VarSym
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Datum splatky Uhrady
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatSpl { get; set; }

        /// <summary>
        /// Zaplacena castka
        /// </summary>
        [ComVisible(true)]
        decimal ZaplCast
        {
            // The paid amount keeps the same Currency marshalling on both accessors, so it
            // round-trips without changing precision.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Evindecni rok zauctovani uhrady
        /// </summary>
        [ComVisible(true)]
        short RokUc { get; set; }

        /// <summary>
        /// Evidencni obdobi zauctovani uhrady
        /// </summary>
        [ComVisible(true)]
        short ObdUc { get; set; }

        /// <summary>
        /// Cislo dokladu v uctovnim denniku, kterym se zauctovalo pridani uhrady na ZBÚ
        /// </summary>
        [ComVisible(true)]
        int CID { get; set; }

        /// <summary>
        /// Datum a cas zauctovani uhrady
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatZauc { get; set; }

        /// <summary>
        /// Priznak, jakym zpusobem byla uhrada ve SPOLu zauctovana
        /// 0 = ne
        /// 1 = normalni ZBÚ,
        /// 2 = normalni ZBÚ s vyuzitim vazby na pohledavku,
        /// 8 = pres (ostry) import,
        /// 9 = test importu - zauctovani s opacnym znamenkem
        /// </summary>
        [ComVisible(true)]
        short UctZkr { get; set; }

        /// <summary>
        /// Identifikator pohledavky
        /// </summary>
        [ComVisible(true)]
        int Pohl { get; set; }

        /// <summary>
        /// Identifikator dluznika
        /// </summary>
        [ComVisible(true)]
        int Dluznik { get; set; }

        /// <summary>
        /// Zpusob platby uhrady
        /// </summary>
        [ComVisible(true)]
        string ZpPlatby { get; set; }

        /// <summary>
        /// Identifikator informace z rizeni konkurzu a vyrovnani
        /// </summary>
        [ComVisible(true)]
        int IdObrat { get; set; }

        /// <summary>
        /// Variabilni symbol odeplane pohledavky - vazba prislusnosti popisu k pohledavce, kdy se termin splatky ridi datem vytvoreni predpisu. Ten urcuje termin, ktery ma platit v pripade, kdy se naimportuje uhrada s poznamkou na konci odepirajici puvodni predpis.
        /// </summary>
        [ComVisible(true)]
        decimal VsSpoplat
        {
            // Carried as Currency like the other symbols, so it has the same range and four-place
            // limit.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Specificky symbol pohledavky
        /// </summary>
        [ComVisible(true)]
        decimal SpecSym
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }

        /// <summary>
        /// Datum odepsani zaplacene castky z uctu platce (z vypisu z banky, cast.: pole datum z radku 1 listu 074 ISO normy SWIFT)
        /// </summary>
        [ComVisible(true)]
        System.DateTime DatOdepsani { get; set; }

        /// <summary>
        ///  Zustatek AKTUALNIHO stavu uhrady urceny odecteni Vydanych uhrad (typ 5) a pripisu (type 3) od Celkove castky (Typ 2)
        /// </summary>
        [ComVisible(true)]
        decimal Zustatek
        {
            // Read-only. The value is derived from the typed amounts, as the comment above
            // describes, and is never set directly.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }

        /// <summary>
        /// Vypocteny zustatek AKTUALNIHO stavu uhrady
        /// </summary>
        [ComVisible(true)]
        decimal ZustatekVypocitany
        {
            // Read-only computed balance, kept alongside Zustatek.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get;
        }

        /// <summary>
        /// Objekt seznamu sparovanych uhrad s predpisy
        /// </summary>
        [ComVisible(true)]
        AsSplatkaOcplatSez AsSplatkaOcplatSez { get; }

        /// <summary>
        /// Priznak, ze je objekt null
        /// </summary>
        [ComVisible(true)]
        bool IsNull { get; }

        /// <summary>
        /// Ulozi podrizene objekty a sebe pokud to je mozne
        /// </summary>
        [ComVisible(true)]
        void Ulozit();


        /// <summary>
        /// Naplni objekt Splatka daty z databaze.
        /// </summary>
        [ComVisible(true)]
        void Naplnit(int splatkaId);

        /// <summary>
        /// Has no ComVisible attribute, unlike its neighbours. Exposure to COM follows the default.
        /// </summary>
        bool CheckExistById(int idSplatka);
    }
}
