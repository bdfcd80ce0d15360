/*
 * Lets a user's group membership in one application be edited with two list boxes: the
 * application's groups the user does not hold, and the groups the user holds. Fill reads both from
 * the database, keyed by the login and application prefix in the text boxes, and RemoveAssigned
 * then drops held groups from the first list by name. The add and remove buttons move items
 * between the lists in memory only. Save replaces the user's stored groups for that prefix with
 * the second list, using a DELETE in the syntax chosen by TestDbOracle, and then reloads through
 * Fill.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Dialogs;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
  /// <summary>
  /// Interaction logic for frmFenix1AplSkupUziv.xaml
  /// </summary>
  public partial class frmFenix1AplSkupUziv : WindowBase
  {
    #region inicializace

    private WindowToolBar _windowToolBar;
    private Fenix1Aplskup _fAplSkup;
    private Fenix1UzivSk _fUzivSKupiny;
    private bool _externiIdm;
    /// <summary>
    /// Set by TestDbOracle from the external storage configuration and used to choose the DELETE
    /// syntax in SaveAssignedFunkce.
    /// </summary>
    private bool _jeOracle;

    public frmFenix1AplSkupUziv(ClassDatabaseIO dbObject, DataGrid dgList)
      : base(dbObject, dgList)
    {
      InitializeComponent();
      TestDbOracle();
      _fAplSkup = (Fenix1Aplskup)dbObject;
      _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
      // Fill replaces _fAplSkup with a lookup built from txtAplikace, so the cast object stays in
      // the field only until this call.
      Fill();
    }

    public frmFenix1AplSkupUziv(string prefApl, string login)
      : base(null, null)
    {
      InitializeComponent();
      TestDbOracle();
      _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
      // The text boxes must hold the login and prefix before Fill runs, because Fill reads them.
      txtUzivatel.Text = login;
      txtAplikace.Text = prefApl;
      Fill();
    }

    public frmFenix1AplSkupUziv(string prefApl, string login, bool externiIdm)
      : base(null, null)
    {
      InitializeComponent();
      TestDbOracle();
      // With externiIdm the form is read-only: the move buttons and both text boxes are disabled.
      if (externiIdm)
      {
        _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden, false, false);
        butAdd.IsEnabled = false;
        txtAplikace.IsEnabled = butAdd.IsEnabled;
        txtUzivatel.IsEnabled = butAdd.IsEnabled;
        butAddAll.IsEnabled = butAdd.IsEnabled;
        butRemove.IsEnabled = butAdd.IsEnabled;
        butRemoveAll.IsEnabled = butAdd.IsEnabled;
      }
      else
      {
        _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
      }
      txtUzivatel.Text = login;
      txtAplikace.Text = prefApl;
      Fill();
    }

    public override void Fill()
    {
      // Holds the application's groups for the prefix, and its rows fill the unassigned list,
      // shown by NazevSkupiny.
      _fAplSkup = new Fenix1Aplskup(txtAplikace.Text);
      _fAplSkup.Select();
      FillListBox(lBoNoFce, _fAplSkup, "NazevSkupiny");

      _fUzivSKupiny = new Fenix1UzivSk(txtUzivatel.Text, txtAplikace.Text);
      _fUzivSKupiny.Select();
      FillListBox(lBoFce, _fUzivSKupiny, "NazevSkupiny");
      // Must run after both lists are filled, because it compares them.
      RemoveAssigned();
    }

    public frmFenix1AplSkupUziv()
    {
      InitializeComponent();
    }
    #endregion

    #region funkce framepro rizeni zobrazovani obsahu

    #region save

    /// <summary>
    /// Ulozeni stavu do DB
    /// </summary>
    public override void Save()
    {
      // Writes first, then Fill reloads both lists so they show what was stored.
      SaveAssignedFunkce();
      Fill();
    }

    private void TestDbOracle()
    {
      DataConnector.GetInstance(SQLConfig.enUloziste.External);
      SQLConfig sqlConfig = new SQLConfig(SQLConfig.enUloziste.External);
      _jeOracle = (sqlConfig.TypDatabaze == enDatabaze.Oracle);
    }

    /// <summary>
    /// Ulozi prirazene skupiny uzivatele
    /// </summary>
    private void SaveAssignedFunkce()
    {

      Fenix1UzivSk uzivSk = new Fenix1UzivSk();
      string where = string.Empty;
      // Single quotes are doubled because both values are placed inside SQL string literals.
      string login = txtUzivatel.Text.Trim().Replace("'", "''");
      string prefix = txtAplikace.Text.Replace("'", "''");
      // Oracle does not accept the DELETE ... FROM join form, so its branch selects the rows with
      // IN subqueries. Both forms remove only the user's uzivsk rows whose group has a function of
      // an application with this prefix, so links to other applications remain.
      if (_jeOracle)
      {
        where = string.Format("DELETE FROM uzivsk " +
                                     "WHERE uzivsk.id_uziv IN (SELECT uzivatel.id_uziv FROM uzivatel WHERE uzivatel.login_uziv = '{0}')" +
                                     " AND uzivsk.id_skup IN" +
                                              " (SELECT uzivsk.id_skup" +
                                               " FROM uzivsk" +
                                                " INNER JOIN skupfun ON uzivsk.id_skup = skupfun.id_skup" +
                                                " INNER JOIN aplfun ON aplfun.id_fun = skupfun.id_fun" +
                                                " INNER JOIN aplikace ON aplikace.id_apl = aplfun.id_apl" +
                                                " INNER JOIN uzivatel ON uzivatel.id_uziv = uzivsk.id_uziv" +
                                               " WHERE uzivatel.login_uziv = '{0}' AND aplikace.prefix_apl = '{1}')", login, prefix);
      }
      else
      {
        where = string.Format("DELETE uzivsk " +
                                    "FROM uzivsk" +
                                      " INNER JOIN skupfun ON uzivsk.id_skup = skupfun.id_skup" +
                                      " INNER JOIN aplfun ON aplfun.id_fun = skupfun.id_fun" +
                                      " INNER JOIN aplikace ON aplikace.id_apl = aplfun.id_apl" +
                                      " INNER JOIN uzivatel ON uzivatel.id_uziv = uzivsk.id_uziv" +
                                   " WHERE uzivatel.login_uziv = '{0}' AND aplikace.prefix_apl = '{1}'", login, prefix);
      }

      uzivSk.Delete(where);

      Fenix1Uzivatel uziv = new Fenix1Uzivatel();
      // The user's id for the new rows comes from this lookup by login.
      uziv.AddToFilter(uziv.GetColumnName("Login"), txtUzivatel.Text);
      uziv.Select();


      // Items here may be Fenix1UzivSk rows loaded by Fill or Fenix1Aplskup rows moved from the
      // other list, so the group id is read through GetPropertyValue with a name that both types
      // have. One uzivSk instance is reused, and its ids are overwritten before each Save.
      foreach (ClassDatabaseIO io in lBoFce.Items)
      {
        uzivSk.IdSkupiny = (int)io.GetPropertyValue("IdSkupiny");
        uzivSk.IdUzivatele = uziv.Id;
        uzivSk.Save();
      }
    }
    #endregion

    /// <summary>
    /// Aktualizace dat. Naplni controly daty 
    /// </summary>
    public override void Refresh()
    {
      // Fill already calls RemoveAssigned, so this call runs on lists that are already pruned.
      Fill();
      RemoveAssigned();
    }

    /// <summary>
    /// Does nothing on this form.
    /// </summary>
    public override void NewRecord()
    {

    }
    #endregion

    #region mazani prirazenych
    /// <summary>
    /// Odstrani z nabidky prirazene polozky
    /// </summary>
    private void RemoveAssigned()
    {
      // The cast to Fenix1UzivSk holds because this runs right after Fill, when lBoFce holds only
      // the rows Fill loaded. Groups are matched by NazevSkupiny, not by id.
      foreach (Fenix1UzivSk item in lBoFce.Items)
      {
        for (int i = 0; i < lBoNoFce.Items.Count; i++)
        {
          if (((Fenix1Aplskup)lBoNoFce.Items[i]).NazevSkupiny == item.NazevSkupiny)
          {
            lBoNoFce.Items.RemoveAt(i);
          }
        }
      }
    }
    #endregion

    #region eventy

    /// <summary>
    /// Tlacitko prida do ListBoxu Asinged vybrane prvky ve volnem ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butAdd_Click(object sender, RoutedEventArgs e)
    {
      // Adding to lBoFce leaves this list's selection unchanged, so a forward loop works.
      for (int i = 0; i < lBoNoFce.SelectedItems.Count; i++)
      {
        lBoFce.Items.Add(lBoNoFce.SelectedItems[i]);
      }

      // Removing an item also drops it from SelectedItems, so the loop counts down to keep each
      // index valid. For example, with 3 items selected it removes index 2, then 1, then 0.
      for (int i = lBoNoFce.SelectedItems.Count - 1; i >= 0; i--)
      {
        lBoNoFce.Items.Remove(lBoNoFce.SelectedItems[i]);
      }
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Asinged vsechny prvky z volneho ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butAddAll_Click(object sender, RoutedEventArgs e)
    {
      // Copies every item first, then Clear empties the source list in one step.
      for (int i = 0; i < lBoNoFce.Items.Count; i++)
      {
        lBoFce.Items.Add(lBoNoFce.Items[i]);
      }

      lBoNoFce.Items.Clear();
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Unassinged vybrane prvky ve Assigned ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butRemove_Click(object sender, RoutedEventArgs e)
    {
      // Uses the same two-step move as butAdd_Click, from the assigned list back to the available
      // one. Nothing is stored until Save.
      for (int i = 0; i < lBoFce.SelectedItems.Count; i++)
      {
        lBoNoFce.Items.Add(lBoFce.SelectedItems[i]);
      }

      for (int i = lBoFce.SelectedItems.Count - 1; i >= 0; i--)
      {
        lBoFce.Items.Remove(lBoFce.SelectedItems[i]);
      }
    }

    /// <summary>
    /// Tlacitko prida do ListBoxu Unassinged vsechny prvky z Assigned ListBoxu
    /// </summary>
    /// <param name="sender">control</param>
    /// <param name="e">event</param>
    private void butRemoveAll_Click(object sender, RoutedEventArgs e)
    {
      for (int i = 0; i < lBoFce.Items.Count; i++)
      {
        lBoNoFce.Items.Add(lBoFce.Items[i]);
      }

      lBoFce.Items.Clear();
    }
    #endregion
  }
}
