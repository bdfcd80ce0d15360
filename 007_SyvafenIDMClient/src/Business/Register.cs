using System;
using System.Runtime.InteropServices;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Struktura pro panel tlacitek
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
    public struct ThumbButton
    {
        /// <summary>
        /// Fields follow the native thumbnail button layout in order and size, because arrays of
        /// this struct are marshalled to the taskbar as they are. Do not reorder or add fields.
        /// </summary>
        public ThumbButtonMask dwMask;
        public UInt32 iID;
        public UInt32 iBitmap;
        private IntPtr hIcon;
        /// <summary>
        /// This is an inline buffer of 260 characters, so a longer tooltip is cut to fit.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 260)]
        public string szTip;
        public ThumbButtonFlags dwFlags;
    }

    /// <summary>
    /// Definuji se jednotlive typy zobrazeni v helium klientovi. Jednotlive typy urcuji navazne UserControly jako View pro cnnou data
    /// </summary>
    public enum enTypZobrazeni
    {
        /// <summary> 
        ///     <para>
        ///        <see cref="Syvafen.IDM.Client.UserControls.Prehled"/>
        ///     </para>
        /// </summary>
        Prehled = 0,       
        /// <summary>
        /// <para>
        /// <see cref="Syvafen.IDM.Client.UserControls.DetailFrame"/>
        /// </para>
        /// </summary>
        SubDetail = 1,   
        /// <summary>
        /// <para>
        /// <see cref="Syvafen.IDM.Client.UserControls.Detail"/>
        /// </para>
        /// </summary>
        Detail = 2, 
        /// <summary>
        /// <para>
        /// <see cref="Syvafen.IDM.Client.UserControls.Detail"/>
        /// </para>
        /// </summary>
        Novy = 3,  
        /// <summary>
        /// <para>
        /// <see cref="Syvafen.IDM.Client.UserControls.UvazekDetail"/>
        /// </para>
        /// </summary>
        NovyUvazek = 4,
        /// <summary>
        /// <para>
        /// <see cref="Syvafen.IDM.Client.UserControls.Prehled"/>
        /// </para>
        /// </summary>
        OpravneniFenixII = 5,
        // Names of the list view used by other screens (the list, with a structure id the way back to it).
        Seznam = Prehled,
        Centralni = Prehled,
        Struktura = Prehled,
    }
    
    /// <summary>
    /// Definuji se jednotlive casti agendy v helium klientovi
    /// </summary>
    public enum enCastAgendy
    {
        IDM = 1,
        Zamestnanci = 2,
        LogickaStruktura = 3,
        FyzickaStruktura = 4
    }

    /// <summary>
    /// Definuji se jednotlive typy zobrazení (případně název akce) v helium klientovi a jejich návaznost na definici jednotlivých možností pomoci ikon 
    /// </summary>
    public enum enIkona16
    {
        /// <summary>
        /// Slozka is the icon TreeNavigationItem sets on every new item.
        /// </summary>
        Slozka = 0,
        HeliosInfo = 1,
        AgendoveInformacniSystemy = 2,
        Agendy = 3,
        Aplikace = 4,
        Arealy = 5,
        Budovy = 6,
        CastBudov = 7,
        Certifikaty = 8,
        Funkce = 9,
        FyzickaStruktura = 10,
        LogickaStruktura = 11,
        Mistnosti = 12,
        OkruhyPusobnosti = 13,
        Opravneni = 14,
        OrganizacniJednotky = 15,
        OrganyVerejneMoci = 16,
        PovereniPusobnosti = 17,
        Stanoviste = 18,
        Uvazek = 19,
        Zamestnanci = 20,
        Zabezpeceni = 21,
        Servis = 22,
        Databaze = 23,
        Scheduler = 24,
        License = 25,
        Informace = 26,
        JadOsoba = 27,
        JadSkupina = 28,
        Fenixy = 29,
        AplikaceInterni = 30,
        Uzivatel = 31,
        Skupina = 32,
        Aplikace2 = 33,
        ZalohaDB = 34,
        Data = 35,
        Zamek = 36,
        Sablony = 37,
        Tabulky = 38,
        ISZR = 39,
        Uloziste = 40,
        Majitel = 41,
        Kopirovani = 42,
        Uzivatel2 = 43,
        Prihlaseni = 44,
        Uloha = 45,
        SpravaUziv = 46,
        PravaSkupOrg = 47,
        Sau = 48,
        WikiDokumentace = 49
    }

    /// <summary>
    /// Typy položek menu helium clienta, na podklade těchto položek se v uživatelské nabídce rozhoduje o implementaci View a jeho navazující backendové implementace.
    /// Jedná se o "listy" stromu navigačního menu.
    /// </summary>
    public enum enTypPolozkyMenu
    {
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Root"/>
        /// </para>
        /// </summary>
        Root = 0,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.RootOrganVerejneMoci"/>
        /// </para>
        /// </summary>
        RootOrganVerejneMoci = 1,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.RootAgendovyInformacniSystem"/>
        /// </para>
        /// </summary>
        RootAgendovyInformacniSystem = 2,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.RootOrganizacniStruktura"/>
        /// </para>
        /// </summary>
        RootOrganizacniStruktura = 3,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.RootZamestnanci"/>
        /// </para>
        /// </summary>
        RootZamestnanci = 4,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.RootFenix2Fenixy"/>
        /// </para>
        /// </summary>
        RootFenix2Fenixy = 5,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.OrganVerejneMoci"/>
        /// </para>
        /// </summary>
        OrganVerejneMoci = 6,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.AgendovyInformacniSystem"/>
        /// </para>
        /// </summary>
        AgendovyInformacniSystem = 7,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.AplikaceInformacnihoSystemu"/>
        /// </para>
        /// </summary>
        AplikaceInformacnihoSystemu = 8,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.KoncovaAplikace"/>
        /// </para>
        /// </summary>
        KoncovaAplikace = 9,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Scheduler"/>
        /// </para>
        /// </summary>
        Scheduler = 10,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.DuvodPristupu"/>
        /// </para>
        /// </summary>
        DuvodPristupu = 11,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix2Fenixy"/>
        /// </para>
        /// </summary>
        Fenix2Fenixy = 12,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix2FenixUzel"/>
        /// </para>
        /// </summary>
        Fenix2FenixUzel = 13,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix2Aplikace"/>
        /// </para>
        /// </summary>
        Fenix2Aplikace = 14,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix1SauUloha"/>
        /// </para>
        /// </summary>
        Fenix1SauUloha = 15,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix1SauUlohaExe"/>
        /// </para>
        /// </summary>
        Fenix1SauUlohaExe = 16,
        /// <summary>
        /// <para>
        /// <see cref="enTypPolozkyMenu.Fenix1SauCiselnik"/>
        /// </para>
        /// </summary>
        Fenix1SauCiselnik = 17
    }

    /// <summary>
    /// Struktura pro Rect
    /// </summary>
    public struct tagRECT
    {
        /// <summary>
        /// Four 32-bit ints in Win32 RECT order, passed by reference to SetThumbnailClip.
        /// </summary>
        public int left;
        public int top;
        public int right;
        public int bottom;
    }

    /// <summary>
    /// Display the overlay in relation to the thumb button  
    /// </summary>
    [Flags]
    public enum ThumbButtonFlags : uint
    {
        /// <summary>
        /// Enabled is zero, so it is the state with no bits set and HasFlag(Enabled) is always
        /// true. Combine the other flags with |.
        /// </summary>
        Enabled = 0x0000,
        Disabled = 0x0001,
        DisMissonClick = 0x0002,
        NoBackground = 0x0004,
        Hidden = 0x0008,
        NonInterActive = 0x10,
    }

    /// <summary>
    /// Use to display the state of the progress in the taskbar progress button
    /// </summary>
    [Flags]
    public enum TbpFlag : uint
    {
        /// <summary>
        /// Stops displaying progress 
        /// </summary>
        NoProgress = 0x0,
        /// <summary>
        /// These are single states passed one at a time to SetProgressState, not combined.
        /// </summary>
        Indeterminate = 0x1,
        Normal = 0x2,
        Error = 0x4,
        Paused = 0x8,

    }

    /// <summary>
    /// Lets you define how the toolbar buttons are going to be displayed in the taskbar.  
    /// </summary>
    [Flags]
    public enum ThumbButtonMask : uint
    {
        /// <summary>
        /// The mask says which ThumbButton fields the taskbar reads. For example, Icon | ToolTip |
        /// Flags = 14 reads hIcon, szTip and dwFlags and ignores iBitmap.
        /// </summary>
        Bitmap = 1,
        Icon = 2,
        ToolTip = 4,
        Flags = 8
    }

    /// <summary>
    /// Definice pristupu pomoci metod rozhrani
    /// </summary>
    [ComImport]
    [Guid("EA1AFB91-9E28-4B86-90E9-9E9F8A5EEFAF")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    internal interface ITaskbarList
    {
        /// <summary>
        /// Methods map to COM vtable slots by declaration order, from the base taskbar list
        /// interface through its later extensions. Do not reorder, insert or remove any, even
        /// unused ones. HrInit must be called once before the other methods.
        /// </summary>
        void HrInit();
        void AddTab(IntPtr hWnd);
        void DeleteTab(IntPtr hWnd);
        void ActivateTab(IntPtr hWnd);
        void SetActiveAlt(IntPtr hWnd);
        IntPtr MarkFullscreenWindow(IntPtr hWnd, bool fFullscreen);
        /// <summary>
        /// Progress is shown as a fraction, so 30 of 120 fills a quarter of the button.
        /// </summary>
        void SetProgressValue(IntPtr hWnd, UInt64 Completed, UInt64 Total);
        void SetProgressState(IntPtr hWnd, Business.TbpFlag Flags);
        void RegisterTab(IntPtr hWndTab, IntPtr hWndMDI);
        void UnregisterTab(IntPtr hWndTab);
        void SetTabOrder(IntPtr hWndTab, IntPtr hwndInsertBefore);
        void SetTabActive(IntPtr hWndTab, IntPtr hWndMDI, UInt32 dwReserved);
        /// <summary>
        /// At most seven buttons can be added, once per window. Later changes go through
        /// ThumbBarUpdateButtons, and a button leaves view only through the Hidden flag.
        /// </summary>
        void ThumbBarAddButtons(IntPtr hWnd, uint cButtons, [MarshalAs(UnmanagedType.LPArray)] Business.ThumbButton[] pButtons);
        void ThumbBarUpdateButtons(IntPtr hWnd, uint cButtons, [MarshalAs(UnmanagedType.LPArray)] Business.ThumbButton[] pButtons);
        void ThumbBarSetImageList(IntPtr hWnd, IntPtr himl);
        void SetOverlayIcon(IntPtr hWnd, IntPtr hIcon, [MarshalAs(UnmanagedType.LPWStr)] string pszDescription);
        void SetThumbnailTooltip(IntPtr hWnd, [MarshalAs(UnmanagedType.LPWStr)] string pszTip);
        /// <summary>
        /// The rectangle is in the window's client coordinates, and only that part is shown in the
        /// thumbnail.
        /// </summary>
        void SetThumbnailClip(IntPtr hWnd, ref Business.tagRECT prcClip);
    }
}
