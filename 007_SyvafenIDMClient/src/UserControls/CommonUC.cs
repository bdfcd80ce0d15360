/*
 * Validates required WPF form inputs. Each of the three static checks takes one control and first
 * clears any locally set border brush, then tests the value. On failure it paints the border red,
 * may show a modal error box naming the field by the caller's label, moves focus to the control
 * and returns false. Callers can chain the checks with && so validation stops at the first bad
 * field, which then keeps the focus.
 */
using System;
using System.Windows.Controls;
using System.Windows.Media;

namespace Syvafen.IDM.Client.UserControls
{
    public sealed class CommonUC
    {
        /// <summary>
        /// Ověření hodnoty textboxu (že je povinný)
        /// </summary>
        public static bool OvereniTextBoxHodnotaRetezec(TextBox txtbox, string chybaText, bool ukazInfo = true)
        {
            // Removing the local value brings back the style's border, so a box marked red on an
            // earlier failed attempt turns normal once it passes.
            txtbox.ClearValue(Control.BorderBrushProperty);
            // Whitespace-only text such as "   " trims to empty and counts as missing.
            if (String.IsNullOrEmpty(txtbox.Text.Trim()))
            {
                txtbox.BorderBrush = Brushes.Red;

                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Položka " + chybaText + " je povinná !"
                     , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }
                txtbox.Focus();
                return false;
            }
            return true;
        }

        /// <summary>
        /// Ověření hodnoty textboxu (že je převeditelná na celé číslo)
        /// </summary>
        public static bool OvereniTextBoxHodnotaCeleCislo(TextBox txtbox, string chybaText, bool kladneCislo = true, bool ukazInfo = true)
        {
            txtbox.ClearValue(Control.BorderBrushProperty);
            int cislo;
            try
            {
                // Int32.Parse throws both for non-numeric text like "12a" and for text outside the
                // Int32 range like "3000000000", and the catch treats either as not an integer;
                // surrounding whitespace is trimmed first.
                cislo = Int32.Parse(txtbox.Text.Trim());
            }
            catch (Exception)
            {
                txtbox.BorderBrush = Brushes.Red;
                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Položka " + chybaText + " neobsahuje celočíselnou hodnotu !"
                    , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }
                txtbox.Focus();
                return false;
            }

            // Only negative values are rejected here, so "0" passes even when kladneCislo is true;
            // with kladneCislo false any parsed integer is accepted.
            if (kladneCislo && cislo < 0)
            {
                txtbox.BorderBrush = Brushes.Red;
                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Hodnota položky " + chybaText + " musí obsahovat kladné celé číslo !"
                     , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }
                txtbox.Focus();
                return false;
            }
            return true;
        }

        /// <summary>
        /// Ověření hodnoty výběrového boxu (že je vybraná položka a text je neprázdný)
        /// </summary>
        public static bool OvereniKomboBoxHodnotaRetezec(ComboBox kombo, string chybaText, bool ukazInfo = true)
        {
            kombo.ClearValue(Control.BorderBrushProperty);
            // Three failures are checked in order and only the first is reported: no items at all,
            // then nothing selected, then a selected item whose text is blank.
            if (kombo.Items.Count == 0)
            {
                kombo.BorderBrush = Brushes.Red;
                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Výběrový box je prázdný (" + chybaText + ")!"
                     , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }

                kombo.Focus();
                return false;
            }
            if (kombo.SelectedItem == null)
            {
                kombo.BorderBrush = Brushes.Red;
                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Není vybrána žádná položka z výběrového boxu (" + chybaText + ")!"
                    , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }

                kombo.Focus();
                return false;
            }
            // The selected item's own ToString supplies the text, so for a bound object the result
            // depends on that type's ToString.
            if (String.IsNullOrEmpty(kombo.SelectedItem.ToString().Trim()))
            {
                kombo.BorderBrush = Brushes.Red;
                if (ukazInfo)
                {
                    System.Windows.MessageBox.Show("Vybraná položka " + chybaText + " je prázdná!"
                     , "Chybně vyplněné hodnoty", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Hand);
                }
                kombo.Focus();
                return false;
            }
            return true;
        }
    }
}
