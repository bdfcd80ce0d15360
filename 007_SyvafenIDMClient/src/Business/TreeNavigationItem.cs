using System;
using System.Windows.Controls;
using System.Windows.Media;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Controllers;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Polozka v navigacnim stromu
    /// </summary>
    public class TreeNavigationItem : TreeViewItem
    {
        /// <summary>
        /// True, jestliže je daná položka otevřena pouze pro čtení a nelze tedy provádět úpravy a editace
        /// </summary>
        private bool _isReadOnly;

        /// <summary>
        /// OVM, ke kterému se uživatelská sekce váže, tedy zejména libovolná agenda pro konkrétní OVM
        /// </summary>
        private OVM _organVerejneMoci;

        /// <summary>
        /// BaseController v sobě agreguje předpis inicializace uživatelského rozhraní, které je záměrem zobrazit danou položkou v navigačním stromu
        /// </summary>
        private BaseController _baseController;

        /// <summary>
        /// Obecný userControl v_baseController agregovaný userControl, typický u sekcí detailu
        /// </summary>
        public UserControl UserControl { get; private set; }

        /// <summary>
        /// true, pokud je navigation item aktivní
        /// </summary>
        public Boolean LastActive;

        /// <summary>
        /// Určuje typ položky nabídky (podle enumu) pro potřebu alespoň základní typové identifikace
        /// </summary>
        public enTypPolozkyMenu TypPolozky { get; set; }

        /// <summary>
        /// Nadpis položky menu
        /// </summary>
        public string MenuItemHeader { get; set; }

        /// <summary>
        /// Objekt, který je aktuálně v detailu
        /// </summary>
        public Object DetailObject { get; set; }

        /// <summary>
        /// True, jestliže je daná položka otevřena pouze pro čtení a nelze tedy provádět úpravy a editace
        /// </summary>
        public Boolean IsReadOnly
        {
            get
            {
                return _isReadOnly;
            }
            set
            {

                _isReadOnly = value;
                // Colour marks the state: blue means read-only and black means editable. An item
                // whose flag is never assigned keeps the inherited foreground.
                if(_isReadOnly)
                {
                    Foreground = Brushes.Blue;
                }
                else
                {
                    Foreground = Brushes.Black;
                }
            }
        }

        /// <summary>
        /// Porovná daný TreeNavigeItem s aktuálním.
        /// Výsledek je true, jestliže se shoduje typ položky, nadpis a případně kód OVM
        /// </summary>
        public Boolean CompareWith(TreeNavigationItem tni)
        {
            // This compares Header, the displayed content, not MenuItemHeader. Convert.ToString
            // turns a null header into an empty string, so two null headers match.
            if (tni.TypPolozky == TypPolozky && Convert.ToString(tni.Header) == Convert.ToString(Header))
            {
                // The OVM code is compared only when this item has an OVM; without one, type and
                // header alone decide.
                if (_organVerejneMoci != null)
                {
                    if (tni._organVerejneMoci != null && _organVerejneMoci.KodOVM == tni._organVerejneMoci.KodOVM)
                        return true;
                    else
                        return false;
                }
                else
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Transformuje daný objekt do jeho userControlu a inicializuje defaultní chování
        /// </summary>
        public void Inicializuj()
        {
            // Cleared first, so if the controller throws, the previous control is not left in
            // place.
            UserControl = null;
            UserControl = _baseController.Inicializuj();
        }

        /// <summary>
        /// V agregovaném baseController-u volá metodu na obnovení nadpisu instance TreeNavigationItem
        /// </summary>
        public void ObnovNadpis()
        {
            // The title comes from the controller; Header is not changed here.
            MenuItemHeader = _baseController.DejNadpisPolozky();
        }

        /// <summary>
        /// Konstruktor instance TreeNavigationItem
        /// </summary>
        /// <param name="header">Nadpis instance</param>
        /// <param name="typPolozky">Typ  položky nabídky (z pohledu Helium klienta)</param>
        /// <param name="ucController">BaseController, který definuje uživatelské rozhraní, které má být pro danou položku nabídky inicializováno</param>
        /// <param name="organVerejneMoci">Ovm vychozi konfigurace</param>
        public TreeNavigationItem(string header, enTypPolozkyMenu typPolozky, BaseController ucController, OVM organVerejneMoci)
        {
            // The title is taken as given, and the controller is not asked for it.
            MenuItemHeader = header;
            _organVerejneMoci = organVerejneMoci;
            _baseController = ucController;
            TypPolozky = typPolozky;
            // Every item starts with the folder icon, whatever its type.
            TreeViewItemProps.SetItemImageName(this, Common.DejCestuKIkone16(enIkona16.Slozka));
        }

        /// <summary>
        /// Konstruktor instance TreeNavigationItem
        /// </summary>
        /// <param name="typPolozky">Typ  položky nabídky (z pohledu Helium klienta)</param>
        /// <param name="ucController">BaseController, který definuje uživatelské rozhraní, které má být pro danou položku nabídky inicializováno</param>
        /// <param name="organVerejneMoci">Ovm vychozi konfigurace</param>
        public TreeNavigationItem(enTypPolozkyMenu typPolozky, BaseController ucController, OVM organVerejneMoci)
        {
            _organVerejneMoci = organVerejneMoci;
            // The controller must be assigned before ObnovNadpis, which reads it.
            _baseController = ucController;
            TypPolozky = typPolozky;
            ObnovNadpis();
            TreeViewItemProps.SetItemImageName(this, Common.DejCestuKIkone16(enIkona16.Slozka));
        }

        /// <summary>
        /// Konstruktor instance TreeNavigationItem
        /// </summary>
        /// <param name="typPolozky">Typ  položky nabídky (z pohledu Helium klienta)</param>
        /// <param name="ucController">BaseController, který definuje uživatelské rozhraní, které má být pro danou položku nabídky inicializováno</param>
        /// <param name="organVerejneMoci">OVM, ke kterému se uživatelská sekce váže, tedy zejména libovolná agenda pro konkrétní OVM</param>
        public TreeNavigationItem(enTypPolozkyMenu typPolozky, BaseController ucController, OVM organVerejneMoci, Boolean UseTempPwdSetting)
        {
            _organVerejneMoci = organVerejneMoci;
            _baseController = ucController;
            TypPolozky = typPolozky;

            // The same order applies here: the controller is already assigned when the title is
            // read.
            ObnovNadpis();
            TreeViewItemProps.SetItemImageName(this, Common.DejCestuKIkone16(enIkona16.Slozka));
        }

    }
}
