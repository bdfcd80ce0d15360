/*
 * Lets the user edit which activity roles a user has access to within one agenda. Roles are loaded
 * into a grid, either all of them or only the allowed ones, depending on a checkbox.
 * Double-clicking a row toggles that role, the two buttons set every listed row at once, and
 * _updated records unsaved edits. Before any reload, and on closing, CheckSave offers to save.
 * Save writes every listed row and reloads the list with the current filter.
 */
using System;
using System.Windows;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
   /// <summary>
   /// Interaction logic for frmUserRole.xaml
   /// </summary>
   public partial class frmUserRole : Window
   {
      private AgendaUzivatel _agendaUzivatel;
      /// <summary>
      /// Set by every in-grid change and cleared by Save and by each reload.
      /// </summary>
      private bool _updated;

      public frmUserRole(AgendaUzivatel agendaUzivatel)
      {
         _agendaUzivatel = agendaUzivatel;
         InitializeComponent();
         FormInit();
      }

      private void FormInit()
      {
         txtAgenda.Text = _agendaUzivatel.Agenda.Kod;
         txtNazev.Text = _agendaUzivatel.Agenda.Nazev;
         ReadAllRoles();
      }

      private void btnPovolit_Click(object sender, RoutedEventArgs e)
      {
         AllowPermission(true);
      }

      private void btnZakazat_Click(object sender, RoutedEventArgs e)
      {
         AllowPermission(false);
      }

      private void checkAllowedOnly_Checked(object sender, RoutedEventArgs e)
      {
         ReadAllowedOnly();
      }

      private void checkAllowedOnly_Unchecked(object sender, RoutedEventArgs e)
      {
         ReadAllRoles();
      }

      /// <summary>
      /// Flips the selected row's access and refreshes the view so the grid redraws the changed
      /// value.
      /// </summary>
      private void OnGridRowDoubleClick(object sender, RoutedEventArgs e)
      {
         UzivatelRole uroZmen = (UzivatelRole)dgCinnRole.SelectedItem;
         if (uroZmen != null)
         {
            uroZmen.JePovolenPristup = !uroZmen.JePovolenPristup;
            dgCinnRole.Items.Refresh();
            _updated = true;
         }
      }

      private void btnUloz_Click(object sender, RoutedEventArgs e)
      {
         Save();
      }

      /// <summary>
      /// Does not cancel closing: pending changes are either saved or dropped after the prompt.
      /// </summary>
      private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
      {
         CheckSave();
      }

      /// <summary>
      /// Saves only the rows in the current view, passing each by ref to the data layer. _updated
      /// is cleared before the reload, so the CheckSave inside the reload does not prompt again and
      /// call Save a second time.
      /// </summary>
      private void Save()
      {
         UzivatelRoleData uroDatovaVrstva = new UzivatelRoleData();
         int i;
         UzivatelRole uro;
         for (i = 0; i < dgCinnRole.Items.Count; i++)
         {
            uro = (UzivatelRole)dgCinnRole.Items[i];
            uroDatovaVrstva.Save(ref uro);
         }
         _updated = false;
         MessageBox.Show("Oprávnění k činnostním rolím bylo úspěšně uloženo.", " Uložení změn");
         if (checkAllowedOnly.IsChecked.Value)
         {
            ReadAllowedOnly();
         }
         else
         {
            ReadAllRoles();
         };
         dgCinnRole.Items.Refresh();
      }

      /// <summary>
      /// Applies only to the listed rows. For example, with the allowed-only filter on, denying
      /// affects just the roles shown.
      /// </summary>
      private void AllowPermission(bool povolit)
      {
         foreach (Object o in dgCinnRole.Items)
         {
            ((UzivatelRole)o).JePovolenPristup = povolit;
         }
         dgCinnRole.Items.Refresh();
         _updated = true;
      }

      /// <summary>
      /// CheckSave runs first so pending edits can be saved before ItemsSource is replaced. This
      /// method and ReadAllowedOnly differ only in the second argument, false here and true there.
      /// </summary>
      private void ReadAllRoles()
      {
         CheckSave();
         _updated = false;
         UzivatelRoleData uroCollectionData = new UzivatelRoleData();
         System.Collections.Generic.List<UzivatelRole> uroCollection = uroCollectionData.GetUserRolesforAgenda(_agendaUzivatel.IdAgendaUzivatel, false);
         dgCinnRole.ItemsSource = uroCollection;
         dgCinnRole.Items.Refresh();
      }

      private void ReadAllowedOnly()
      {
         CheckSave();
         _updated = false;
         UzivatelRoleData uroCollectionData = new UzivatelRoleData();
         System.Collections.Generic.List<UzivatelRole> uroCollection = uroCollectionData.GetUserRolesforAgenda(_agendaUzivatel.IdAgendaUzivatel, true);
         dgCinnRole.ItemsSource = uroCollection;
         dgCinnRole.Items.Refresh();
      }

      /// <summary>
      /// Answering No leaves _updated set, but the reload methods clear it right after this call.
      /// </summary>
      private void CheckSave()
      {
         if (_updated)
         {
            if (MessageBox.Show("Opravnění bylo změněno. Chcete změny uložit?", " Uložení změn", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
            {
               Save();
            }
         }
      }
   }
}
