/*
 * Shows Fenix users who have no matching employee record yet, and lets the operator select them
 * and import them through a dialog. RefreshForm loads every Fenix user and filters the list
 * through RemoveExistingUsr against all employees. The filtered list becomes the grid's
 * ItemsSource. The read button, the checkbox and the closing of the import dialog all trigger this
 * same reload.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using Syvafen.IDM.Data;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
  /// <summary>
  /// Interaction logic for frmFenixSync.xaml
  /// </summary>
  public partial class frmFenixSync : Window
  {
    /// <summary>
    /// Default Constructor
    /// </summary>
    public frmFenixSync()
    {
      InitializeComponent();
    }

    private void btnSelect_Click(object sender, RoutedEventArgs e)
    {
      if (this.dgFenixUzivatele.Items.Count == 0)
        return;

      // Clearing first means the loop leaves exactly every row selected, with no earlier selection
      // left over.
      this.dgFenixUzivatele.SelectedItems.Clear();
      
      for (int i = 0; i < this.dgFenixUzivatele.Items.Count; i++)
        this.dgFenixUzivatele.SelectedItems.Add(this.dgFenixUzivatele.Items[i]);
    }

    private void btnImport_Click(object sender, RoutedEventArgs e)
    {
      if(this.dgFenixUzivatele.SelectedItems.Count == 0)
        return;

      frmFenixSyncDialog dlg = new frmFenixSyncDialog(this.dgFenixUzivatele.SelectedItems);
      // ShowDialog is modal, so the reload below runs only after the dialog closes and drops users
      // who now match an employee.
      dlg.ShowDialog();
      RefreshForm();
    }

    private void btnRead_Click(object sender, RoutedEventArgs e)
    {
      RefreshForm();
    }

    private void checkFenixOnly_Checked(object sender, RoutedEventArgs e)
    {
      RefreshForm();
    }

    private void checkFenixOnly_Unchecked(object sender, RoutedEventArgs e)
    {
      RefreshForm();
    }

    private void RefreshForm()
    {
      try
      {
        UzivatelFenixData uzivatelFenixData = new UzivatelFenixData();
        List<UzivatelFenix> fenixListTemp = uzivatelFenixData.GetListAllFenixUsers();
        // When the checkbox is ticked, only users of type UserType.Red survive the filtering.
        this.dgFenixUzivatele.ItemsSource = RemoveExistingUsr(fenixListTemp,this.checkFenixOnly.IsChecked.Value);
      }
      catch (Exception ex)
      {
        // On failure the grid keeps its previous ItemsSource, and the error is shown with details.
        msgBoxWithDetails mbw = new msgBoxWithDetails(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
        mbw.Show();
      }
    }

    private List<UzivatelFenix> RemoveExistingUsr(List<UzivatelFenix> usrFxList, bool isUsrFx)
    {
      List<UzivatelFenix> usrFenixList = new List<UzivatelFenix>();
      if (usrFxList != null)
      {
        ZamestnanecData owner = new ZamestnanecData();
        List<IDM.Business.Zamestnanec> zamList = owner.FindListAllEmployees();

        //dosadit empty string na null
        foreach (IDM.Business.Zamestnanec zam in zamList)
        {
          if (zam.Login == null)
          {
            // Empty logins keep the CompareTo below from being called on a null employee login.
            zam.Login = string.Empty;
          }
        }

        foreach (UzivatelFenix usrFx in usrFxList)
        {
          //Uzivatel is in Tabulka Zamestnanci
          IDM.Business.Zamestnanec zamUsr = zamList.Find(delegate (IDM.Business.Zamestnanec item)
          {
            // This is a case-sensitive match on the employee's own login.
            return item.Login.CompareTo(usrFx.Login) == 0;
          });
          //Uzivatel is in AD
          IDM.Business.Zamestnanec zamAdList = zamList.Find(delegate (IDM.Business.Zamestnanec item)
          {
            // This match against the employee's AD account login ignores case by upper-casing both
            // sides.
            return item.ADUzivatel.Login.ToUpper().CompareTo(usrFx.Login.ToUpper()) == 0;
          });
          //ani v zam ani v ad -> add to list
          if (zamUsr == null && zamAdList == null)
          {
            // For example, with the box ticked, an unmatched user whose type is not Red is left
            // out.
            if (isUsrFx)
            {
              if (usrFx.UsrType == UserType.Red)
              {
                usrFenixList.Add(usrFx);
              }
            }
            else
            {
              usrFenixList.Add(usrFx);
            }
          }
        }
      }
      // A null input list yields an empty list, not null.
      return usrFenixList;
    }
  }
}
