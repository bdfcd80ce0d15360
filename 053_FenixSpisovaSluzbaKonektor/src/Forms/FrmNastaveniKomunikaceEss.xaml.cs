/*
 * Keeps the NastaveniKomunikaceEssViewModel held in DataContext in step with two lists on the
 * window: the recipient list lvAdresati and the attachment-form list lvFormaPriloh. Selecting a
 * recipient copies its details into the view model's editing properties. Changing a row's combo
 * box sets that subject's dispatch text and id from the application settings. The check boxes
 * switch the visibility strings and read-only state of the file (spis) fields. Several handlers
 * then recompute the attachment form: Eos when any checked subject has a data-box or electronic
 * address, otherwise Printable. Each handler does nothing when DataContext is not that view model.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using Fenix.SpisovaSluzba.Konektor;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmNastaveniKomunikaceEss.xaml
    /// </summary>
    public partial class FrmNastaveniKomunikaceEss : Window
    {
        /// <summary>
        /// Title and markup are set up only when DataContext is null at construction, and the title
        /// is assigned before InitializeComponent, so a Title set in the markup would replace
        /// "Tisk".
        /// </summary>
        public FrmNastaveniKomunikaceEss()
        {
            if (this.DataContext == null)
            {
                this.Title = "Tisk";
                InitializeComponent();
            }
        }

        /// <summary>
        /// Copies the newly selected recipient's details into the view model's editing properties,
        /// field by field.
        /// </summary>
        private void lvAdresati_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {

            // AddedItems is empty when the selection is cleared, so the editing fields keep their
            // last values.
            if (e.AddedItems.Count == 0)
                return;

            // Only the first added item is used, and an item that is not an AdresatSubjektu is
            // ignored.
            var item = e.AddedItems[index: 0] as AdresatSubjektu;

            if (item != null)
            {
                var nazevKomplet = item.NazevKomplet;
                var adresaKomplet = item.AdresaKomplet;
                var adresaKompletTrvala = item.AdresaKompletTrvala;
                var email = item.Email;
                var datumNarozeni = item.DatumNarozeni;
                var idDb = item.IdDb;
                var ic = item.Ic;
                var typSubjektu = item.TypSubjektu;

                var context = this.DataContext as NastaveniKomunikaceEssViewModel;
                if (context != null)
                {
                    // Setting null before the item means UpravovanyAdresat passes through a
                    // different value even when the same recipient is selected again.
                    context.UpravovanyAdresat = null;
                    context.UpravovanyAdresat = item;

                    context.AdresaDorucovaciText = adresaKomplet;
                    context.AdresaTrvalaText = adresaKompletTrvala;
                    context.Ic = ic;
                    context.NazevKomplet = nazevKomplet;
                    context.Email = email;
                    context.IdDbText = idDb;
                    // The date is shown in the current culture's short date form, and a missing
                    // date clears the text left by the previous recipient.
                    if (datumNarozeni.HasValue)
                    {
                        context.DatumNarozeniText = datumNarozeni.Value.ToShortDateString();
                    }
                    else
                    {
                        context.DatumNarozeniText = null;
                    }
                    // Only the codes F, P and B are mapped; any other code leaves TypSubjektuText
                    // as it was for the previous recipient.
                    switch (typSubjektu)
                    {
                        case "F":
                            context.TypSubjektuText = tSubjektTypSubjektu.F;
                            break;
                        case "P":
                            context.TypSubjektuText = tSubjektTypSubjektu.P;
                            break;
                        case "B":
                            context.TypSubjektuText = tSubjektTypSubjektu.B;
                            break;
                    }

                }
            }

        }

        /// <summary>
        /// Handles a combo box inside a recipient row. The row item is looked up in
        /// lvAdresati.Items, and that position is used to index context.Subjekty, so both must list
        /// subjects in the same order.
        /// </summary>
        private void AdresaVypraveni_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            var combobox = sender as ComboBox;
            if (combobox != null)
            {
                var item = combobox.DataContext;
                var index = lvAdresati.Items.IndexOf(item);
                // A row item not found in the list gives -1 and the handler stops without changing
                // anything.
                if (index < 0) return;

                // The selected value is compared with the description strings of
                // EnAdresaVypraveni; a value that is not a string matches none of them.
                var selected = combobox.SelectedValue;
                var selectedString = selected as string;
                var context = this.DataContext as NastaveniKomunikaceEssViewModel;
                if (context != null)
                {
                    if (selectedString == Shared.EnumConvertor.GetDescription(EnAdresaVypraveni.ZpusobVypraveniDo))
                    {
                        // The dispatch text is always set, but the id changes only when the
                        // matching setting has a value, so otherwise the subject keeps its
                        // previous id.
                        context.Subjekty[index: index].ZpusobVypraveniText = context.ZpusVypraveniDoText;
                        if (context.NastaveniAplikace != null)
                        {
                            if (context.NastaveniAplikace.ZpusobVypDorucId.HasValue)
                            {
                                context.Subjekty[index: index].ZpusobVypraveniId = context.NastaveniAplikace.ZpusobVypDorucId.Value;
                            }
                        }

                    }

                    if (selectedString == Shared.EnumConvertor.GetDescription(EnAdresaVypraveni.ZpusobVypraveniPo))
                    {
                        context.Subjekty[index: index].ZpusobVypraveniText = context.ZpusVypraveniPoText;
                        if (context.NastaveniAplikace != null)
                        {
                            if (context.NastaveniAplikace.ZpusobVypPostovniId.HasValue)
                            {
                                context.Subjekty[index: index].ZpusobVypraveniId = context.NastaveniAplikace.ZpusobVypPostovniId.Value;
                            }
                        }
                    }

                    if (selectedString == Shared.EnumConvertor.GetDescription(EnAdresaVypraveni.ZpusobVypraveniEl))
                    {
                        context.Subjekty[index: index].ZpusobVypraveniText = context.ZpusVypraveniElText;
                        if (context.NastaveniAplikace != null)
                        {
                            if (context.NastaveniAplikace.ZpusobVypElId.HasValue)
                            {
                                context.Subjekty[index: index].ZpusobVypraveniId = context.NastaveniAplikace.ZpusobVypElId.Value;
                            }
                        }
                    }

                    if (selectedString == Shared.EnumConvertor.GetDescription(EnAdresaVypraveni.ZpusobVypraveniDs))
                    {
                        context.Subjekty[index: index].ZpusobVypraveniText = context.ZpusVypraveniDsText;
                        if (context.NastaveniAplikace != null)
                        {
                            if (context.NastaveniAplikace.ZpusobVypDsId.HasValue)
                            {
                                context.Subjekty[index: index].ZpusobVypraveniId = context.NastaveniAplikace.ZpusobVypDsId.Value;
                            }
                        }
                    }

                    // Refresh makes the list re-read the row values that were just changed in
                    // Subjekty.
                    this.lvAdresati.Items.Refresh();

                    if (context.Subjekty != null)
                    {
                        if (context.Subjekty.Count > 0)
                        {
                            if (context.NastaveniAplikace != null)
                            {
                                // existDs becomes true if any checked subject's
                                // AdresaVypraveniText is exactly "Datová schránka" or "El.
                                // adresa". For example, an unchecked "El. adresa" subject plus a
                                // checked subject with a postal address gives false, so the form
                                // is Printable.
                                bool existDs = false;
                                for (int i = 0; i < context.Subjekty.Count; i++)
                                {
                                    if ((context.Subjekty[index: i].AdresaVypraveniText == "Datová schránka" ||
                                         context.Subjekty[index: i].AdresaVypraveniText == "El. adresa") &&
                                        context.Subjekty[index: i].Check) existDs = true;
                                }

                                // The chosen form is written both to the settings and to
                                // lvFormaPriloh, so the stored value and the list selection agree.
                                if (existDs)
                                {
                                    context.NastaveniAplikace.EssFormaNazev =
                                        Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);
                                    this.lvFormaPriloh.SelectedValue =
                                        Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);
                                }
                                else
                                {
                                    context.NastaveniAplikace.EssFormaNazev =
                                        Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);
                                    this.lvFormaPriloh.SelectedValue =
                                        Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);
                                }

                                this.lvFormaPriloh.Items.Refresh();
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// When both a document and a file are selected, this restores the original file name,
        /// enables the node and group buttons, and sets ZalozitNovySpis back to false. Otherwise it
        /// restores the name and enables the buttons but hides the file field.
        /// </summary>
        private void _zalozitNovySpis_Checked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                if (context.VybranyDokument != null && context.VybranySpis != null)
                {
                    context.EnableReadOnlySpis = false;
                    context.JeTlacitkoPovolenoSpisovyUzel = true;
                    context.JeTlacitkoPovolenoVecnaSkupina = true;
                    context.NazevSpisu = context.NazevSpisuPuvodni;
                    context.ZalozitNovySpis = false;
                    this.lvAdresati.Items.Refresh();

                }
                else
                {
                    context.EnableReadOnlySpis = false;
                    context.NazevSpisu = context.NazevSpisuPuvodni;
                    context.JeTlacitkoPovolenoSpisovyUzel = true;
                    context.JeTlacitkoPovolenoVecnaSkupina = true;
                    context.EnableVisibilitySpis = "Hidden";
                    this.lvAdresati.Items.Refresh();
                }
            }

        }

        /// <summary>
        /// Shows the file field again and makes it read-only, filling the name from Spis or with an
        /// empty string when Spis is null or empty.
        /// </summary>
        private void _zalozitNovySpis_Unchecked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                context.EnableVisibilitySpis = "Visible";
                if (!string.IsNullOrEmpty(context.Spis))
                {
                    context.NazevSpisu = context.Spis;
                    context.EnableReadOnlySpis = true;
                }
                else
                {
                    context.NazevSpisu = "";
                    context.EnableReadOnlySpis = true;

                }
                this.lvAdresati.Items.Refresh();
            }

        }

        /// <summary>
        /// The view model holds visibility as the strings "Visible" and "Hidden"; checking shows
        /// all three file-related fields.
        /// </summary>
        private void _EvidovatVeSS_Checked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                context.EnableVisibilitySpis = "Visible";
                context.EnableVisibilityNazevSpis = "Visible";
                context.EnableVisibilityNewSpis = "Visible";
                this.lvAdresati.Items.Refresh();
            }

        }

        /// <summary>
        /// Hides the same three file-related fields that the Checked handler shows.
        /// </summary>
        private void _EvidovatVeSS_Unchecked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                context.EnableVisibilitySpis = "Hidden";
                context.EnableVisibilityNewSpis = "Hidden";
                context.EnableVisibilityNazevSpis = "Hidden";
                this.lvAdresati.Items.Refresh();
            }
        }
        /// <summary>
        /// Runs when a subject's check box is ticked and recomputes the attachment form with the
        /// same rule as the combo-box handler, because the rule counts only checked subjects.
        /// </summary>
        private void _vyber_Checked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                if (context.Subjekty != null)
                {
                    if (context.Subjekty.Count > 0)
                    {
                        if (context.NastaveniAplikace != null)
                        {
                            bool existDs = false;
                            for (int i = 0; i < context.Subjekty.Count; i++)
                            {
                                // A newly ticked subject whose address text is "Datová schránka"
                                // or "El. adresa" is enough to switch the form to Eos.
                                if ((context.Subjekty[index: i].AdresaVypraveniText == "Datová schránka" || context.Subjekty[index: i].AdresaVypraveniText == "El. adresa") && context.Subjekty[index: i].Check) existDs = true;
                            }

                            if (existDs)
                            {
                                context.NastaveniAplikace.EssFormaNazev = Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);
                                this.lvFormaPriloh.SelectedValue = Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);

                            }
                            else
                            {
                                context.NastaveniAplikace.EssFormaNazev = Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);
                                this.lvFormaPriloh.SelectedValue = Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);

                            }

                            this.lvFormaPriloh.Items.Refresh();
                        }


                    }
                }
            }

        }

        /// <summary>
        /// Unticking can drop the last checked data-box or electronic subject, so the same scan
        /// runs again and can switch the form back to Printable.
        /// </summary>
        private void _vyber_Unchecked(object sender, RoutedEventArgs e)
        {
            var context = this.DataContext as NastaveniKomunikaceEssViewModel;
            if (context != null)
            {
                if (context.Subjekty != null)
                {
                    if (context.Subjekty.Count > 0)
                    {
                        if(context.NastaveniAplikace != null)
                        {
                            bool existDs = false;
                            for (int i = 0; i < context.Subjekty.Count; i++)
                            {
                                if ((context.Subjekty[index: i].AdresaVypraveniText == "Datová schránka" ||
                                        context.Subjekty[index: i].AdresaVypraveniText == "El. adresa") &&
                                    context.Subjekty[index: i].Check) existDs = true;
                            }

                            if (existDs)
                            {
                                context.NastaveniAplikace.EssFormaNazev =
                                    Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);
                                this.lvFormaPriloh.SelectedValue =
                                    Shared.EnumConvertor.GetDescription(EnDruhPriloh.Eos);

                            }
                            else
                            {
                                context.NastaveniAplikace.EssFormaNazev =
                                    Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);
                                this.lvFormaPriloh.SelectedValue =
                                    Shared.EnumConvertor.GetDescription(EnDruhPriloh.Printable);

                            }

                            this.lvFormaPriloh.Items.Refresh();
                        }


                    }
                }
            }

        }
    }
}
