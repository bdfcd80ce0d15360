/*
 * A WPF window that shows and edits two stored licence keys: the application key, kept as record
 * id 1, and the paid-functions key, kept as record id 2. The constructor disables both key boxes
 * and calls Fill, which loads the records, binds each into its grid and lists the features its key
 * unlocks. Typing in either box runs the licence checker again and sets a validity flag and status
 * label. Save reads those flags to choose which record to write through SaveForm, reports each
 * write and closes the window. Both records pass through the single _license object, so the row
 * FocusPk selects decides what the next bind or save uses.
 */
using System;
using System.Data;
using System.Windows;
using System.Windows.Markup;
using System.Windows.Controls;

using Syvafen.Core;
using Syvafen.Core.Event;
using Syvafen.IDM;
using Syvafen.IDM.Client;
using Syvafen.IDM.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Okno pro evidenci Fenix 1 licencí
    /// </summary>
    public partial class frmFenix1Licence : Syvafen.IDM.Client.WindowBase
    {
        /// <summary>
        /// ToolBar formulare.
        /// </summary>
        private WindowToolBar _windowToolBar;

    /// <summary>
    /// Holds the loaded licence rows; the code treats FocusPk(id) returning true as a row with that
    /// id being present and then reads LicenseValue from it.
    /// </summary>
    private Fenix1Licence _license;
        /// <summary>
        /// Set by the text handlers: true only when the checker returns at least one feature for
        /// the typed key; Save also forces it true for an empty box.
        /// </summary>
        private bool _licenceAplikacePlatna;
        private bool _licenceFunkcePlatna;

        
        /// <summary>
        /// Konstruktor okna pro evidenci licencí.
        /// </summary>
        public frmFenix1Licence()
        {
            InitializeComponent();
            this.txtLicence.IsEnabled = this.txtLicenceFce.IsEnabled = false;
            Fill();
        }

        /// <summary>
        /// Vrací seznam licencovaných aplikací pro dodané číslo licence.
        /// </summary>
        /// <param name="licenseNo">Číslo licence</param>
        private bool FillLicensedAplications(string licenseNo)
        {
            // The list is cleared before the check, so a key with no features shows an empty list
            // rather than the previous key's features.
            this.tblLicApl.Text = string.Empty;
            // A new feature licence is created on every call, and the checker's result count
            // decides the return value: an empty collection means the key unlocks nothing.
            var lic = new LicenseFactory().CreateFeatureLicense();
            
            FeatureCollection fcoll = lic.Checker.GetLicensedFeatures(licenseNo);
            if (fcoll.Count == 0)
            {
                return false;
            }
            else
            {
                foreach (Feature feature in fcoll)
                {
                    // Each description is appended on its own line; for features "A" and "B" the
                    // text becomes "A", newline, "B", newline, with a trailing newline.
                    this.tblLicApl.Text += String.Format("{0}{1}", feature.Description, Environment.NewLine);
                }
                return true;
            }
        }

        /// <summary>
        /// Vrací seznam licencovaných placených funkcí pro dodané číslo licence.
        /// </summary>
        /// <param name="licenseNo">Číslo licence</param>
        private bool FillLicensedFunctions(string licenseNo)
        {
            this.tblLicFce.Text = string.Empty;
            // Same steps as the application list, but with the sub-feature licence, which lists
            // the paid functions for the key.
            var flic = new LicenseFactory().CreateSubFeatureLicense();

            FeatureCollection licFunkce = flic.Checker.GetLicensedFeatures(licenseNo);
            if (licFunkce.Count == 0)
            {
                return false;
            }
            else
            {
                foreach (Feature feature in licFunkce)
                {
                    this.tblLicFce.Text += String.Format("{0}{1}", feature.Description, Environment.NewLine);
                }
                return true;
            }
        }

        /// <summary>
        /// Uloží záznam
        /// </summary>
        public override void Save()
        {
            string licenceOk = "Licenční číslo pro aplikace bylo uloženo.";
            string licenceFceOk = "Licenční číslo pro placené funkce bylo uloženo.";

            // Validace číselného licenčního kódu pro aplikace
            if (!_license.FocusPk(1) && _licenceAplikacePlatna)
            {
                // When FocusPk(1) finds no row and the typed key is valid, the current object is
                // filled as row 1 with the trimmed key.
                _license.LicenseId = 1;
                _license.LicenseName = "LicenseKey";
                _license.LicenseValue = txtLicence.Text.Trim();
            }

            // Prázdný licenční kód pro aplikace
            if (txtLicence.Text.Trim().Length == 0 && !_licenceAplikacePlatna)
            {
                // An empty box with a false flag means clearing the key: the value is blanked and
                // the flag forced true so the blank is still saved.
                _license.LicenseValue = "";
                _licenceAplikacePlatna = true;
            }

            if (_licenceAplikacePlatna)
            {
                // A false result from SaveForm only changes the message text; the paid-functions
                // half below still runs.
                if (!SaveForm(gridLicCislo, _license))
                {
                    licenceOk = "Licenční číslo pro aplikace NELZE uložit.";
                }
                MessageBox.Show(licenceOk, @"Licenční čísla", MessageBoxButton.OK, MessageBoxImage.Information);
            }

            // Validace číselného licenčního kódu pro Placené funkce
            if (!_license.FocusPk(2) && _licenceFunkcePlatna)
            {
                _license.LicenseId = 2;
                _license.LicenseName = "SubFeaturesKey";
                _license.LicenseValue = txtLicenceFce.Text.Trim();
            }

            // Prázdný licenční kód pro placené funkce.
            if (txtLicenceFce.Text.Trim().Length == 0 && !_licenceFunkcePlatna)
            {
                _license.LicenseValue = "";
                // The id and name are set here as well, so the blank value is written as row 2
                // rather than to whichever row the object holds after the first half.
                _license.LicenseId = 2;
                _license.LicenseName = "SubFeaturesKey";
                _licenceFunkcePlatna = true;
            }

            if (_licenceFunkcePlatna)
            {
                if (!SaveForm(gridLicCisloFce, _license))
                {
                    licenceFceOk = "Licenční číslo pro placené funkce NELZE uložit.";
                }

                MessageBox.Show(licenceFceOk, @"Licenční čísla", MessageBoxButton.OK, MessageBoxImage.Information);
            }
            // The window closes whatever the save results were.
            this.Close();
        }

        /// <summary>
        /// Naplní data aktuálního záznamu
        /// </summary>
        public override void Fill()
        {
            // A new object is built on every fill, so Refresh reloads rows from storage instead of
            // reusing edited values.
            this._license = new Fenix1Licence();
            _license.Select();

            if (_license.FocusPk(1))
            {
                FillForm(gridLicCislo, _license);
                // LicenseValue is read right after FocusPk(1), so it is the row 1 key.
                FillLicensedAplications(_license.LicenseValue);
            }

            if (_license.FocusPk(2))
            {
                FillForm(gridLicCisloFce, _license);
                FillLicensedFunctions(_license.LicenseValue);
            }
        }

        /// <summary>
        /// ReFillne data
        /// </summary>
        public override void Refresh()
        {
            Fill();
        }

        /// <summary>
        /// Prázdný záznam (ten, co se nikdy neuloží)
        /// </summary>
        public override void NewRecord()
        {
            //empty
        }

        private void txtLicence_TextChanged(object sender, TextChangedEventArgs e)
        {
            // The flag is reset before the check, so it stays false unless the checker returns
            // features.
            _licenceAplikacePlatna = false;
            if (FillLicensedAplications(txtLicence.Text))
            {
                lblAplikacePlatnost.Content = "Platnost licence aplikací: licenční číslo je platné";
                _licenceAplikacePlatna = true;
            }
            else
            {
                lblAplikacePlatnost.Content = "Platnost licence aplikací: licenční číslo NENÍ platné";
            }

            // The empty-text test runs last so its label replaces the one set above.
            if (this.txtLicence.Text.Trim().Length == 0)
            {
                lblAplikacePlatnost.Content = "Platnost licence aplikací: licenční číslo není zadáno";
            }
        }

        private void txtLicenceFce_TextChanged(object sender, TextChangedEventArgs e)
        {
            _licenceFunkcePlatna = false;
            if (FillLicensedFunctions(txtLicenceFce.Text))
            {
                this.lblFunkcePlatnost.Content = "Platnost licence funkcí: licenční číslo je platné";
                _licenceFunkcePlatna = true;
            }
            else
            {
                this.lblFunkcePlatnost.Content = "Platnost licence funkcí: licenční číslo NENÍ platné";
            }
            if (this.txtLicenceFce.Text.Trim().Length == 0)
            {
                this.lblFunkcePlatnost.Content = "Platnost licence funkcí: licenční číslo není zadáno";
            }
        }

        private void tabFce_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            // Clicking a tab shows only the status label that belongs to that tab's key.
            lblAplikacePlatnost.Visibility = System.Windows.Visibility.Collapsed;
            lblFunkcePlatnost.Visibility = System.Windows.Visibility.Visible;
        }

        private void tabAplikace_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            lblFunkcePlatnost.Visibility = System.Windows.Visibility.Collapsed;
            lblAplikacePlatnost.Visibility = System.Windows.Visibility.Visible;
        }
    }
}
