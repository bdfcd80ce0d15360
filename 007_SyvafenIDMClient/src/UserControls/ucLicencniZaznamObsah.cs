/*
 * Shows the contents of one licence record in a tab and lets the user replace, create or delete
 * it. A non-null checker fills a combo box with the owners listed in the record, marking the
 * licence holder. Selecting an owner lists its licensed applications and paid sub-features, each
 * with its date range. A file chosen with the file dialog is validated and saved through the
 * persistor, and after a save or a delete the BtnSouborUlozitClick event is raised so the parent
 * tab control rebuilds all tabs.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Forms;
using System.Windows.Media;
using Syvafen.Fenix.SpolecneKlient.LicensingII;
using MessageBox = System.Windows.MessageBox;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucLicencniZaznamObsah.xaml
    /// </summary>
    public partial class ucLicencniZaznamObsah : System.Windows.Controls.UserControl
    {
        /// <summary>
        /// True for the empty "nový" tab and for a record whose state is empty; while set, delete
        /// does nothing and no owners are listed.
        /// </summary>
        private bool prazdnaLicence;
        public event EventHandler BtnSouborUlozitClick;
        /// <summary>
        /// The handler is read once into a local before the null check and the call. The control
        /// passes itself as sender, which is what the parent's type check relies on.
        /// </summary>
        protected virtual void OnBtnLicencniZaznamUlozitVymazatClick(EventArgs e)
        {
            EventHandler handler = BtnSouborUlozitClick;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        LicenceRecordPersistor licPer;
        LicenceChecker licChecker;
        /// <summary>
        /// Reused for both lists: the handler first stores the features in it and then the
        /// sub-features.
        /// </summary>
        LicenceFeatureList seznam;

        private string txtSeznamAplikace = string.Empty;
        private string txtSeznamFunkce = string.Empty;
        /// <summary>
        /// Empty for a new record. SaveRecord receives it by ref and may fill it in, and a
        /// non-empty value makes saving ask before it overwrites.
        /// </summary>
        private string savedKeyName = string.Empty;
        /// <summary>
        /// Copied from the parent; saving refuses to proceed when it is false.
        /// </summary>
        private bool jeTabulkamajitelNaplnena;

        public ucLicencniZaznamObsah(LicenceRecordPersistor licenceRecPersistorFenix, LicenceChecker licenceCheckerFenix, bool tabulkaMajitelNaplnena)
            : base()
        {
            InitializeComponent();
            licPer = licenceRecPersistorFenix;
            licChecker = licenceCheckerFenix;
            jeTabulkamajitelNaplnena = tabulkaMajitelNaplnena;

            // A null checker means the empty tab: both lists show a red warning and no owners are
            // loaded.
            if (licChecker == null)
            {
                this.tblLicApl.Text = this.tblLicFce.Text = "Licenční záznam je prázdný!";
                this.tblLicApl.Foreground = this.tblLicFce.Foreground = new SolidColorBrush(Colors.Red);

                savedKeyName = string.Empty;
                prazdnaLicence = true;
            }
            else
            {
                // The key must be taken before Naplnit runs, so that delete and save address the
                // record this tab was built from.
                this.savedKeyName = this.licChecker.DbKeyName;
                Naplnit();
            }
            NactiLicence();
        }

        /// <summary>
        /// nacteni lic
        /// </summary>
        private void NactiLicence()
        {
        }

        /// <summary>
        /// Fill controls
        /// </summary>
        private void Naplnit()
        {
            // An empty record shows no owners; the two texts set here are not shown by any of the
            // code in this control.
            if (licChecker.State == LicenceChecker.eLicenceRecordState.kLicenceEmpty)
            {
                txtSeznamAplikace = "Licenční záznam je prázdný!";
                txtSeznamFunkce = "Licenční záznam je prázdný!";
                prazdnaLicence = true;
            }
            
            if (prazdnaLicence == false)
            {
                // The record's owner ICO list is turned into display names through the persistor.
                // If either the ICO list or the name list is empty, the user sees a message and
                // the combo box stays empty.
                string[] icos = licChecker.GetListICO();
                string ico = licChecker.ICO;
                if (icos == null || icos.Length == 0)
                {
                    MessageBox.Show("Seznam IČO majitelů je prázdný." + System.Environment.NewLine + System.Environment.NewLine + "Licencované aplikace a placené funkce nelze zobrazit.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                    return;
                }
                Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor licPersistorFen = new Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor();
                string[] panenskyJmenaMajitelu = null;
                try
                {
                    // Any exception while looking up names is ignored, and the name list is
                    // treated as empty, which leads to the message below.
                    panenskyJmenaMajitelu = licPersistorFen.GetLicenceClientListWithNames(icos);
                }
                catch (Exception)
                {
                }

                if (panenskyJmenaMajitelu == null || panenskyJmenaMajitelu.Length == 0)
                {
                    MessageBox.Show("Seznam majitelů je prázdný (Majitelé v IDM a KZR)." + System.Environment.NewLine + System.Environment.NewLine + "Licencované aplikace a placené funkce nelze zobrazit.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                    return;
                }

                // Items are KeyValuePair entries whose Key is the owner's ICO and whose Value is
                // the displayed text; the selection handler casts SelectedItem back to this type.
                cboMajitele.DisplayMemberPath = "Value";
                cboMajitele.SelectedValuePath = "Key";

                string nazevMajitele = string.Empty;
                foreach (String majitelJmenoIco in panenskyJmenaMajitelu)
                {
                    string majitelIco = string.Empty;
                    if (majitelJmenoIco != null)
                    {
                        if (string.IsNullOrEmpty(majitelJmenoIco.Trim()) == false)
                        {
                            // The ICO is the text before the first '-', trimmed: an entry such as
                            // "12345678 - Firma" gives key "12345678". When that key equals the
                            // record's own ICO, the label is marked as the licence holder.
                            majitelIco = majitelJmenoIco.Split('-')[0].Trim();
                            nazevMajitele = majitelJmenoIco;
                            if (majitelIco == ico)
                            {
                                nazevMajitele = nazevMajitele + " (vlastník licence)";
                            }
                        }
                    }
                    // A null or blank entry still adds an item, but with an empty key, and
                    // selecting it clears both lists.
                    cboMajitele.Items.Add(new KeyValuePair<string, string>(majitelIco, nazevMajitele));
                }
                // Selecting the first item raises SelectionChanged, so the lists can be filled for
                // the first owner without any user action.
                cboMajitele.SelectedIndex = 0;
            }
        }

        private void btnLicenciVymazat_Click(object sender, RoutedEventArgs e)
        {
            // The empty tab has no record key to delete.
            if (prazdnaLicence == true)
            {
                return;
            }
            // The confirmation defaults to No; only an explicit Yes deletes the record under the
            // checker's DbKeyName.
            if (System.Windows.MessageBox.Show("Opravdu si přejete vymazat aktuální licenční záznam ?", "Vymazání licenčního záznamu", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
            {
                this.licPer.DeleteRecord(this.licChecker.DbKeyName);
            }
            // The event is raised whether or not the user confirmed, so the parent rebuilds its
            // tabs in both cases.
            OnBtnLicencniZaznamUlozitVymazatClick(null);
        }

        private void btnSouborUlozit_Click(object sender, RoutedEventArgs e)
        {
            // With no path entered, the click is ignored without a message.
            if (txtSoubor.Text == null || txtSoubor.Text.Trim() == "")
                return;

            // The whole file is read as the record text, and that same text is validated here and
            // passed to SaveRecord.
            string rec = new StreamReader(txtSoubor.Text).ReadToEnd();
            LicenceChecker chkLic = new LicenceChecker(rec);
            // Only a valid record can be saved; an empty or damaged file stops here with the
            // checker's error message.
            if (chkLic.State != LicenceChecker.eLicenceRecordState.kLicenceValid)
            {
                MessageBox.Show("Problém při načítání souboru licenčního záznamu." + System.Environment.NewLine + System.Environment.NewLine + "Chyba: " + chkLic.GetStateErrorMessage(), "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // The file is checked first, so with an empty owners table a bad file still reports
            // the file error.
            if (!jeTabulkamajitelNaplnena)
            {
                MessageBox.Show("Tabulka majitelů licence pro licencování IDM a KZR není naplněna. Nelze pracovat s licenčními záznamy.", "Test tabulky najitelů", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            string mojeIco = chkLic.ICO;
            // Replacing an existing record needs confirmation; a new record from the empty tab is
            // saved without asking.
            if (this.savedKeyName != string.Empty)
            {
                if (System.Windows.MessageBox.Show("Opravdu si přejete aktuální licenční záznam přepsat obsahem zvoleného souboru?", "Náhrada licenčního záznamu", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.No)
                {
                    return;
                }
            }

            bool result = false;
            try
            {
                // The record is saved under the file's CustomerID, and savedKeyName is passed by
                // ref to the persistor. An exception is shown as a message and stops, just like a
                // false result.
                result = this.licPer.SaveRecord(rec, chkLic.CustomerID, ref savedKeyName);
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message, "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            if (result == false)
            {
                MessageBox.Show("Problém při uložení licenčního záznamu.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            MessageBox.Show("Licenční záznam byl uložen.", "Licenční záznam", MessageBoxButton.OK, MessageBoxImage.Asterisk);

            // On success the parent clears and rebuilds every tab, replacing this control with a
            // new instance.
            OnBtnLicencniZaznamUlozitVymazatClick(null);
        }

        private void btnSouborVybrat_Click(object sender, RoutedEventArgs e)
        {
            OpenFileDialog ofd = new OpenFileDialog();
            // Only .hfl files are listed in the dialog.
            ofd.Filter = "Helios Fenix licence |*.hfl";
            System.Windows.Forms.DialogResult result = ofd.ShowDialog();
            // Yes is accepted together with OK; the path is also set as the tooltip so a long path
            // can be read in full.
            if (result == DialogResult.OK || result == DialogResult.Yes)
            {
                txtSoubor.Text = ofd.FileName;
                txtSoubor.ToolTip = txtSoubor.Text;
            }
        }

        private void cboMajitele_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            string txtAplikace = string.Empty;
            string txtFce = string.Empty;

            // With no selection, both lists end up empty.
            if (cboMajitele.SelectedItem != null)
            {
                KeyValuePair<string, string> key = (KeyValuePair<string, string>)cboMajitele.SelectedItem;
                string ico = key.Key;

                this.tblLicApl.Text = tblLicFce.Text = "";

                // An empty ICO, coming from a blank owner entry, leaves both lists empty.
                if (!string.IsNullOrEmpty(ico))
                {
                    // For a record that is not valid, the handler returns after the texts were
                    // cleared above, so the lists stay blank.
                    if (this.licChecker.State != LicenceChecker.eLicenceRecordState.kLicenceValid)
                    {
                        return;
                    }

                    this.seznam = licChecker.GetLicensedFeatures(ico);

                    if (seznam != null && seznam.Count > 0)
                    {
                        // Features are sorted by Description. Each line is the trimmed
                        // description, then " (od: " and the start date when one is set, then "
                        // do: " with the end date and ")" when an end date is set.
                        foreach (LicenceFeature licFeature in seznam.OrderBy(x => { return x.Description; }))
                        {
                            int pom = licFeature.Description.Trim().Length;
                            string text2 = string.Empty;
                            if (licFeature.FromDate.HasValue)
                            {
                                // The "MM.dd.yyyy" format puts the month before the day, so the
                                // fifth day of March is shown as 03.05 followed by the four-digit
                                // year.
                                text2 = " (od: " + licFeature.FromDate.Value.ToString("MM.dd.yyyy");
                            }

                            if (licFeature.ToDate.HasValue)
                            {
                                text2 =text2 + " do: " + licFeature.ToDate.Value.ToString("MM.dd.yyyy") + ")";
                            }

                            txtAplikace = txtAplikace + licFeature.Description.Trim() + text2 + System.Environment.NewLine;
                        }
                    }

                    // Sub-features for the same ICO are built the same way into the second list,
                    // reusing the seznam field.
                    this.seznam = licChecker.GetLicensedSubFeatures(ico);
                    if (seznam != null && seznam.Count > 0)
                    {
                        this.seznam.GetNowEnabledItems();

                        foreach (LicenceFeature licFceFeature in seznam.OrderBy(x => { return x.Description; }))
                        {
                            int pom = licFceFeature.Description.Trim().Length;
                            string text = string.Empty;
                            if (licFceFeature.FromDate.HasValue)
                            {
                                text = " (od: " + licFceFeature.FromDate.Value.ToString("MM.dd.yyyy");
                            }

                            if (licFceFeature.ToDate.HasValue)
                            {
                                text = text + " do: " + licFceFeature.ToDate.Value.ToString("MM.dd.yyyy") + ")";
                            }

                            txtFce = txtFce + licFceFeature.Description.Trim() + text + System.Environment.NewLine;
                        }
                    }
                }
            }

            // Both texts are set even when nothing was found, so a previous owner's lists do not
            // stay visible.
            tblLicApl.Text = txtAplikace;
            tblLicFce.Text = txtFce;
        }

        private void tabAplikace_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            
        }

        private void tabFce_MouseUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            
        }
    }
}
