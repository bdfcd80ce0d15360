/*
 * Manages users of one application database in a tabbed WPF control: a grid of users, a form for
 * adding a user, a detail form for editing one, an audit log tab and a tab of the user's
 * application permissions. Which tabs are visible is driven by _typZobrazeni, which each handler
 * sets before calling zmenZobrazeni. Opening a user through UzivatelEditace stores it in
 * _uzivatelDetail, and the save, group, audit and application handlers all work on that field, so
 * they need a detail to have been opened first. Both forms share
 * OveritHodnotyFormularePredUlozenim for validation, and either can also register the user as an
 * IDM employee through UlozitUzivateleJakoZamestnanceDoIDM. The static _detailFenix2 holds the
 * entry chosen in cbF2Fenixy, and the application list and permission panel are loaded for that
 * entry.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UDS;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    ///   Interaction logic for ucFenix2Uzivatele.xaml
    /// </summary>
    public partial class ucFenix2Uzivatele : UserControl
    {
      /// <summary>
      /// The view zmenZobrazeni will show next; every handler assigns it before calling
      /// zmenZobrazeni, which reads nothing else to decide which tabs to show.
      /// </summary>
      private enTypZobrazeni _typZobrazeni;
       /// <summary>
       /// The view that the control returns to when it is loaded or unloaded.
       /// </summary>
       private enTypZobrazeni _defaultZobrazeni;
       /// <summary>
       /// The user open in the detail form, set by naplnDetail; saving, group edits, the audit log
       /// and the application handlers all dereference it, so they expect a user to have been
       /// opened.
       /// </summary>
       private FenixIIUzivatel _uzivatelDetail;
       /// <summary>
       /// Scratch holder for the group currently being processed inside the group loops; it keeps
       /// the last group handled.
       /// </summary>
       private FenixIISkupina _skupinaDetail;
       /// <summary>
       /// Login and IDM login as they were loaded into the detail form; validation runs the
       /// uniqueness query only when the typed value differs from these, and btnPridatNovy_Click
       /// empties both before validating a new user.
       /// </summary>
       private string uzivatelLogin = String.Empty;
       private string uzivatelLoginIdm = String.Empty;
       private Boolean _vratitZpetNaDetail;
       /// <summary>
       /// When this has a value, returning to the list view replaces this control in its parent
       /// DockPanel with ucFenix2Skupiny instead of showing the user list.
       /// </summary>
       private int?  _strukturaId;
       /// <summary>
       /// Static, so every instance of this control shares the same selected entry; it is set on
       /// combo selection and its IdFenix is read by the application add and remove handlers.
       /// </summary>
       private static Fenix2Fenix _detailFenix2;
       /// <summary>
       /// Group ids chosen for a user who is not saved yet, kept in step with the rows of
       /// dgSkupinyAdd and passed to the group picker; it is reset to empty whenever the add view
       /// opens or the add form is cleared.
       /// </summary>
       private int[] seznamIdSkupinNovyUzivatel = new int[0];

       // uchovani typu aplikaci, pro nez je uzivatel opravnen v detailu uzivatele
       private int[] seznamTypyAplikaciUzivateleF2 = new int[0];

       public ucFenix2Uzivatele()
       {
           InitializeComponent();
       }

       private void UserControl_Loaded(object sender, RoutedEventArgs e)
       {
           // The view is reset before the list is loaded, and the final load passes false whatever
           // the checkbox shows.
           _typZobrazeni = _defaultZobrazeni;
           zmenZobrazeni();
           refreshUzivatele(false);
       }

       private void UserControl_Unloaded(object sender, RoutedEventArgs e)
       {
           // Resetting here means the next Loaded starts from the default view rather than from
           // whichever tab was last open.
           _typZobrazeni = _defaultZobrazeni;
           zmenZobrazeni();
       }

       private void checkUzivatelePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
       {
           // Checked and Unchecked both re-read the checkbox, so the grid always follows its
           // current state.
           refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
       }

       private void checkUzivatelePlatneZaznamy_Unchecked(object sender, RoutedEventArgs e)
       {
           refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
       }

       private void btnObnovit_Click(object sender, RoutedEventArgs e)
       {
           refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
       }

       private void btnPridat_Click(object sender, RoutedEventArgs e)
       {
           _typZobrazeni = enTypZobrazeni.Novy;
           zmenZobrazeni();
       }

       private void btnDetailUzivatelePridat_Click(object sender, RoutedEventArgs e)
       {
     
       }

       private void checkDetailUzivatelePlatneZaznamy_Unchecked(object sender, RoutedEventArgs e)
       {
      
       }

       private void checkDetailUzivatelePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
       {
      
       }

       private void btnDetailSkupinyObnovit_Click(object sender, RoutedEventArgs e)
       {
           // SelectedItem is null when no row is selected, and then nothing happens; otherwise the
           // groups are reloaded with invalid memberships included.
           FenixIIUzivatel fenIIUzivatel = (FenixIIUzivatel) dgUzivatele.SelectedItem;
           if (fenIIUzivatel != null)
           {
               refreshSkupinyUzivatele(fenIIUzivatel.IdUzivatel, true);
               e.Handled = true;
           }
        
       }


       private void LoadAuditLog()
       {
           // The wait cursor covers the audit query for the user in _uzivatelDetail, so this needs
           // naplnDetail to have run first.
           Cursor = Cursors.Wait;
           dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Core.Data.enTrida.FenixIIUzivatel, this._uzivatelDetail.IdUzivatel);
           Cursor = Cursors.Arrow;
       }

       private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
       {
           LoadAuditLog();
       }

       private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
       {
           _typZobrazeni = enTypZobrazeni.Prehled;
           zmenZobrazeni();
       }

       /// <summary>
       /// Invalidates every selected user after one confirmation; the sender decides the wording
       /// and whether the view returns to the list afterwards.
       /// </summary>
       private void UzivatelZneplatnit(object sender)
       {
       
          
         if (dgUzivatele.SelectedItem != null)
            {
                // Invoked from a context menu the question says "označené" because it acts on the
                // marked rows; from a button the word is left out.
                string content = sender.GetType() == typeof (MenuItem) ? "označené " : "";
                if (MessageBox.Show("Chcete skutečně zneplatnit " + content + "uživatele ?",
                                    "Zneplatnění uživatele", MessageBoxButton.YesNo, MessageBoxImage.Question,
                                    MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    // Each selected row is checked on its own. A user who is already invalid is
                    // skipped with no message, and the login "admin", compared trimmed and
                    // lower-cased, is refused; for example " Admin " becomes "admin" and only gets
                    // the notice.
                    for (int i=0; i< dgUzivatele.SelectedItems.Count;i++)
                    {
                        FenixIIUzivatel FenIIUzivatel = (FenixIIUzivatel)dgUzivatele.SelectedItems[i];
                        if ((FenIIUzivatel.JeAktualnePlatny && FenIIUzivatel.Login.Trim().ToLower() != "admin"))
                        {
                            FenIIUzivatel.Zneplatnit(FenIIUzivatel.IdUzivatel);
                        }
                        if ((FenIIUzivatel.JeAktualnePlatny && FenIIUzivatel.Login.Trim().ToLower() == "admin"))
                        {
                            MessageBox.Show("Uživatele s loginem " + FenIIUzivatel.Login + " nelze zneplatnit." , "Zneplatnění uživatele" , MessageBoxButton.OK, MessageBoxImage.Asterisk);
                        }
                                     
                    }
                    // The grid is reloaded after all rows are processed; only a Button caller,
                    // which is the detail form, is then sent back to the list, while a menu call
                    // leaves the list as it is.
                    refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
                    if (sender is Button)
                    { 
                       _typZobrazeni = enTypZobrazeni.Prehled;
                       zmenZobrazeni(); 
                    }
                   
                }
            }
       }

       private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
       {
           UzivatelZneplatnit(sender);
       }

       private void btnPridatZpet_Click(object sender, RoutedEventArgs e)
       {
           // The list is refreshed and the add form emptied before switching, so the next visit to
           // the add view starts blank.
           _typZobrazeni = enTypZobrazeni.Prehled;
           refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
           VyprazdnitFormularNovyObjekt();
           zmenZobrazeni();
       }

       /// <summary>
       /// Validates either the detail form (detail = true) or the add form, shows one message box
       /// for the first failing stage and returns false; the stages are required fields, password
       /// match, required IDM fields, IDM password match, then login uniqueness in the database.
       /// </summary>
       private bool OveritHodnotyFormularePredUlozenim(bool detail = false)
       {
           string nazevPolozky = String.Empty;
           if (detail)
           {
               // Password fields are required only when domain authentication is off.
               if (!checkDetailDomenoveOverovani.IsChecked.Value)
               {
                   // heslo
                   if (String.IsNullOrEmpty(txtDetailHesloOvereni.Password.Trim()))
                   {
                       nazevPolozky = "Ověření hesla";
                   }
                   // overeni hesla
                   if (String.IsNullOrEmpty(txtDetailHeslo.Password.Trim()))
                   {
                       nazevPolozky = "Heslo";
                   }
               }
               // login
               if (String.IsNullOrEmpty(txtDetailLogin.Text.Trim()))
               {
                   // Each empty field overwrites nazevPolozky, so only the last one in this order
                   // is reported; with both Login and Jméno empty, the message names Jméno.
                   nazevPolozky = "Login";
               }
               //prijmeni
               if (String.IsNullOrEmpty(txtDetailPrijmeni.Text.Trim()))
               {
                   nazevPolozky = "Příjmení";

               }
               // jmeno
               if (String.IsNullOrEmpty(txtDetailJmeno.Text.Trim()))
               {
                   nazevPolozky = "Jméno";
               }
           }
           else
           {
               if (!checkAddDomenoveOverovani.IsChecked.Value)
               {
                   // heslo
                   if (String.IsNullOrEmpty(txtAddHesloOvereni.Password.Trim()))
                   {
                       nazevPolozky = "Ověření hesla";
                   }
                   // overeni hesla
                   if (String.IsNullOrEmpty(txtAddHeslo.Password.Trim()))
                   {
                       nazevPolozky = "Heslo";
                   }
               }
               // login
               if (String.IsNullOrEmpty(txtAddLogin.Text.Trim()))
               {
                   nazevPolozky = "Login";
               }
               //prijmeni
               if (String.IsNullOrEmpty(txtAddPrijmeni.Text.Trim()))
               {
                   nazevPolozky = "Příjmení";

               }
               // jmeno
               if (String.IsNullOrEmpty(txtAddJmeno.Text.Trim()))
               {
                   nazevPolozky = "Jméno";
               }
           }
           
         
         

           if (!String.IsNullOrEmpty(nazevPolozky))
           {
               MessageBox.Show("Položka " + nazevPolozky + " je povinná !", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
               return false;
           }
   
           // The passwords are compared trimmed, and this comparison runs whether or not domain
           // authentication is on.
           if (detail ? txtDetailHeslo.Password.Trim() != txtDetailHesloOvereni.Password.Trim() : txtAddHeslo.Password.Trim() != txtAddHesloOvereni.Password.Trim())
           {
               MessageBox.Show("Zadaná hesla se neshodují!", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
               return false;
           }

           // Cleared so the IDM stage reports only its own missing fields.
           nazevPolozky = String.Empty;
           if (detail)
           {
               // IDM login and passwords are required only when the IDM connection is checked and
               // domain authentication is off.
               if (checkDetailPripojeniIdm.IsChecked.Value)
               {
                   if (!checkDetailDomenoveOverovani.IsChecked.Value)
                   {
                       // IDM heslo
                       if (String.IsNullOrEmpty(txtDetailIdmHesloOvereni.Password.Trim()))
                       {
                           nazevPolozky = "Ověření hesla IDM";
                       }
                       // IDM overeni hesla
                       if (String.IsNullOrEmpty(txtDetailIdmHeslo.Password.Trim()))
                       {
                           nazevPolozky = "Heslo IDM";
                       }
                       // IDM login
                       if (String.IsNullOrEmpty(txtDetailIdmLogin.Text.Trim()))
                       {
                           nazevPolozky = "Login IDM";
                       }
                   }
               }
           }
         
           if (!detail)
           {
               if (checkAddPripojeniIdm.IsChecked.Value)
               {
                   if (!checkAddDomenoveOverovani.IsChecked.Value)
                   {
                       // IDM heslo
                       if (String.IsNullOrEmpty(txtAddIdmHesloOvereni.Password.Trim()))
                       {
                           nazevPolozky = "Ověření hesla IDM";
                       }
                       // IDM overeni hesla
                       if (String.IsNullOrEmpty(txtAddIdmHeslo.Password.Trim()))
                       {
                           nazevPolozky = "Heslo IDM";
                       }
                       // IDM login
                       if (String.IsNullOrEmpty(txtAddIdmLogin.Text.Trim()))
                       {
                           nazevPolozky = "Login IDM";
                       }
                   }
               }
           }
     
           if (!String.IsNullOrEmpty(nazevPolozky))
           {
               MessageBox.Show("Položka " + nazevPolozky + " je povinná !", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
               return false;
           }
           
           // pokud se jedna o editaci existujiciho zaznamu  
           if (detail)
           {
               // The IDM password match is checked whenever the IDM connection is on, including
               // under domain authentication.
               if (checkDetailPripojeniIdm.IsChecked.Value && txtDetailIdmHeslo.Password.Trim() != txtDetailIdmHesloOvereni.Password.Trim())
               {
                   MessageBox.Show("Zadaná hesla pro připojení k IDM se neshodují!", "Chybně vyplněné hodnoty",
                                   MessageBoxButton.OK, MessageBoxImage.Hand);
                   return false;
               }
           }

           if (!detail)
           {
               if (checkAddPripojeniIdm.IsChecked.Value && txtAddIdmHeslo.Password.Trim() != txtAddIdmHesloOvereni.Password.Trim())
               {
                   MessageBox.Show("Zadaná hesla pro připojení k IDM se neshodují!", "Chybně vyplněné hodnoty",
                                   MessageBoxButton.OK, MessageBoxImage.Hand);
                   return false;
               }
           }

           // overeni login podobnych jako ty co jsou v databazi Fenix2
           if (detail && (uzivatelLogin != txtDetailLogin.Text.Trim()))
           {
               // existuje login ve Fenix2
               int idUzivatel = FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtDetailLogin.Text.Trim(), false);
               // The lookup returns the id of the user owning the login, and a value above zero
               // means it exists; a match with the user being edited is allowed. If user 42 keeps
               // a login owned by 42 the check passes, but a login owned by 17 is rejected.
               if (idUzivatel > 0 && idUzivatel != _uzivatelDetail.IdUzivatel   )
               {
                   MessageBox.Show("Tento login uživatele už existuje !", "Chybně vyplněné hodnoty",
                                   MessageBoxButton.OK, MessageBoxImage.Hand);
                   return false;
               }
            }
       
           // overeni login podobnych jako ty co jsou v databazi Fenix2 - IDM login
           if (detail && (uzivatelLoginIdm != txtDetailIdmLogin.Text.Trim()))
           {
               // existuje IDM login ve Fenix2
               int idUzivatel = FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtDetailIdmLogin.Text.Trim(), true);

               // Same rule for the IDM login; the second argument true makes the lookup search IDM
               // logins.
               if (idUzivatel > 0 && idUzivatel != _uzivatelDetail.IdUzivatel)
               {
                   MessageBox.Show("Tento IDM login uživatele už existuje !", "Chybně vyplněné hodnoty",
                                   MessageBoxButton.OK, MessageBoxImage.Hand);
                   return false;
               }
           }

           // overeni login podobnych jako ty co jsou v databazi Fenix2
           if (!detail && (uzivatelLogin != txtAddLogin.Text.Trim()) && FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtAddLogin.Text.Trim(), false) >0)
           {
               // In the add form any existing owner rejects the login, because there is no own id
               // to compare with.
               MessageBox.Show("Tento login uživatele už existuje !", "Chybně vyplněné hodnoty",
                               MessageBoxButton.OK, MessageBoxImage.Hand);
               return false;
           }
           
           // overeni login podobnych jako ty co jsou v databazi Fenix2
           if (!detail && (uzivatelLoginIdm != txtAddIdmLogin.Text.Trim()) && FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtAddIdmLogin.Text.Trim(), true) > 0)
           {
               // With the IDM connection off the IDM login box is usually empty; it then equals
               // the emptied uzivatelLoginIdm, so no query is made.
               MessageBox.Show("Tento IDM login uživatele už existuje !", "Chybně vyplněné hodnoty",
                               MessageBoxButton.OK, MessageBoxImage.Hand);
               return false;
           }
          
           return true;
       }

       /// <summary>
       /// Turns every editable control of the detail form on or off together and sets the validity
       /// label to an empty string when enabled or to a notice when disabled.
       /// </summary>
       private void nastavitPristupnostPrvkuDetailu(Boolean pristupne)
       {
           checkDetailDomenoveOverovani.IsEnabled = pristupne;
           txtDetailDomena.IsEnabled = pristupne;
           btnDetailVybratZAD.IsEnabled = pristupne;
           txtDetailJmeno.IsEnabled = pristupne;
           txtDetailPrijmeni.IsEnabled = pristupne;
           txtDetailLogin.IsEnabled = pristupne;
           txtDetailHeslo.IsEnabled = pristupne;
           txtDetailHesloOvereni.IsEnabled = pristupne;
           txtDetailJmeno.IsEnabled = pristupne;
           txtDetailPoznamka.IsEnabled = pristupne;
           txtDetailIdmLogin.IsEnabled = pristupne;
           txtDetailIdmHeslo.IsEnabled = pristupne;
           txtDetailIdmHesloOvereni.IsEnabled = pristupne;
           checkDetailPripojeniIdm.IsEnabled = pristupne;
           checkDetailUcetZablokovan.IsEnabled = pristupne;
           checkDetailAutologon.IsEnabled = pristupne;
           btnDetailSave.IsEnabled = pristupne;
           btnZneplatnit.IsEnabled = pristupne;
           btnDetailZalozitZamestnance.IsEnabled = pristupne;
           lblUzivatelPlatnost.Content = pristupne ? "" : "Uživatel je zneplatněný.";
           tcDetailSkupinyUzivatele.IsEnabled = pristupne;
       }

       private void UzivatelEditace()
       {
           // Nothing happens unless a grid row is selected.
           if (dgUzivatele.SelectedItem != null)
           {
               FenixIIUzivatel uzivatel = (FenixIIUzivatel)dgUzivatele.SelectedItem;

               // The detail tabs are shown first, then the form is filled and the dependent lists
               // are loaded.
               _typZobrazeni = enTypZobrazeni.Detail;
               zmenZobrazeni();
               // zneplatnit tlacitko na zruseni DB, pokud je uzivatel zneplatnen
               nastavitPristupnostPrvkuDetailu(uzivatel.JeAktualnePlatny);
               // naplnDetail enables some controls again, such as the password boxes, the domain
               // box and the employee button, so for an invalid user the disabling is repeated
               // right after it.
               naplnDetail(uzivatel);
               // zpozdene zneplatneni tlacitek v detailu uzivatele - volani po naplneni datovych poli
               if (!uzivatel.JeAktualnePlatny) nastavitPristupnostPrvkuDetailu(uzivatel.JeAktualnePlatny);

               // Memberships are loaded with invalid entries included, then the
               // application-database combo is filled.
               refreshSkupinyUzivatele(uzivatel.IdUzivatel, true);
               NaplnitKomboFenixu();
               lblNeniUzivatelF2.Content = "";
               // The heading is built from _uzivatelDetail, which naplnDetail has just set.
               lblF2Zamestnanec.Content = "Oprávnění uživatele " + _uzivatelDetail.Prijmeni + " " +
                                                     _uzivatelDetail.Jmeno;
               btnAplikaceOdebratFenix2.IsEnabled = btnAplikacePridatFenix2.IsEnabled = true;
              
               
           }
       }
       
       private void OnUzivateleGridRowDoubleClick(object sender, MouseButtonEventArgs e)
       {
           UzivatelEditace();
           e.Handled = true;
       }

       private void mnuUpravit_Click(object sender, RoutedEventArgs e)
       {
           UzivatelEditace();
       }

       /// <summary>
       /// Raises a routed event on either kind of WPF element that can raise one; any other target
       /// is ignored.
       /// </summary>
       private static void RaiseEvent(DependencyObject target, RoutedEventArgs args)
       {
           if (target is UIElement)
           {
               (target as UIElement).RaiseEvent(args);
           }
           else if (target is ContentElement)
           {
               (target as ContentElement).RaiseEvent(args);
           }
       }

       /// <summary>
       /// Shows the tabs for the view in _typZobrazeni and prepares that view's controls.
       /// </summary>
       private void zmenZobrazeni()
       {
           // In this mode the whole control is swapped for the groups control in the parent panel,
           // and the early return skips all tab handling.
           if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId.HasValue)
           {
               DockPanel rodicPanel = this.Parent as DockPanel;
               rodicPanel.Children.Clear();
               rodicPanel.Children.Add(new ucFenix2Skupiny());
               return;
           }
           if (_typZobrazeni == enTypZobrazeni.Novy)
           {
               // prednastaveni formulare pro pridani noveho uzivatele
               tabDetail.Visibility = tabList.Visibility = tabAuditLog.Visibility = tabOpravneniFenixII.Visibility = Visibility.Collapsed;
               tabAdd.Visibility = Visibility.Visible;

               tabAdd.IsSelected = true;
               // Focus is queued at Input priority so it runs after the newly visible tab has been
               // processed and its controls can take focus.
               this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input,
                                                           new System.Threading.ThreadStart(() => txtAddJmeno.Focus()));
               dgSkupinyAdd.Columns.Clear();
               // ItemsSource is cleared before Items.Clear, because WPF does not allow Items to be
               // changed while an ItemsSource is bound.
               dgSkupinyAdd.ItemsSource = null;
               dgSkupinyAdd.Items.Clear();
               btnAddSkupinyObnovit.IsEnabled = false;
               // The pending group ids are emptied together with the grid so both stay in step.
               Array.Resize(ref seznamIdSkupinNovyUzivatel, 0);
           }

           if (_typZobrazeni == enTypZobrazeni.Detail)
           {
               tabAdd.Visibility = tabList.Visibility = Visibility.Collapsed;
               tabDetail.Visibility = tabAuditLog.Visibility = tabOpravneniFenixII.Visibility = Visibility.Visible;
               tabDetail.IsSelected = true;
               this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input,
                                                           new System.Threading.ThreadStart(() => txtDetailDomena.Focus()));
           }
           if (_typZobrazeni == enTypZobrazeni.Prehled)
           {
               tabAdd.Visibility = tabDetail.Visibility = tabAuditLog.Visibility = tabOpravneniFenixII.Visibility = Visibility.Collapsed;
               tabList.Visibility = Visibility.Visible;
               // Every return to the list reloads it from the database using the checkbox state.
               refreshUzivatele(Convert.ToBoolean(checkUzivatelePlatneZaznamy.IsChecked));
               tabList.IsSelected = true;
           
               
           }
             
        
       }

       private void refreshUzivatele(Boolean zobrazitNeplatneZaznamy)
       {

           // True includes invalid users in the list; the other two arguments are passed through
           // unchanged.
           dgUzivatele.ItemsSource = FenixIIUzivatelData.SeznamUzivatelu(zobrazitNeplatneZaznamy, null, true);
        
       }

       /// <summary>
       /// Copies a user into the detail form, stores it as _uzivatelDetail and sets the snapshots
       /// and lock state used later by validation and saving.
       /// </summary>
       private void naplnDetail(FenixIIUzivatel uzivatel)
       {
           if (uzivatel != null)
           {
               _uzivatelDetail = uzivatel;
               // akceOk starts as true, and UzivatelDetailUlozit returns this flag, so a save
               // reports success unless Ulozit changes it.
               _uzivatelDetail.akceOk = true;

               checkDetailDomenoveOverovani.IsChecked = _uzivatelDetail.AdAutentizace;
               // These enable states follow AD authentication in the same way
               // checkDetailDomenoveOverovani_CheckedChanged does.
               txtDetailHeslo.IsEnabled = txtDetailHesloOvereni.IsEnabled = !_uzivatelDetail.AdAutentizace;
               txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = !_uzivatelDetail.AdAutentizace;
               txtDetailDomena.Text = _uzivatelDetail.Domena;
               txtDetailDomena.IsEnabled = _uzivatelDetail.AdAutentizace;
               txtDetailJmeno.Text = _uzivatelDetail.Jmeno;
               txtDetailPrijmeni.Text = _uzivatelDetail.Prijmeni;
               txtDetailLogin.Text = _uzivatelDetail.Login;
               // Both password boxes get the stored password, so the match check passes unless the
               // user edits only one of them.
               txtDetailHeslo.Password = txtDetailHesloOvereni.Password = _uzivatelDetail.Heslo;
               txtDetailJmeno.Text = _uzivatelDetail.Jmeno;
               txtDetailPoznamka.Text = _uzivatelDetail.Poznamka;

               txtDetailIdmLogin.Text = _uzivatelDetail.IdmLogin;
               txtDetailIdmHeslo.Password = txtDetailIdmHesloOvereni.Password = _uzivatelDetail.IdmHeslo;
               // The IDM connection shows as on exactly when a non-blank IDM login is stored; Trim
               // means IdmLogin must not be null here.
               checkDetailPripojeniIdm.IsChecked = _uzivatelDetail.IdmLogin.Trim() != String.Empty ? true:false ;

               checkDetailUcetZablokovan.IsChecked = _uzivatelDetail.Disabled;
               checkDetailAutologon.IsChecked = _uzivatelDetail.Autologon;

               // The audit log is reloaded each time a user is opened.
               LoadAuditLog();
 
               // Snapshots of the loaded logins, used by OveritHodnotyFormularePredUlozenim to
               // decide whether to query for duplicates.
               uzivatelLogin = _uzivatelDetail.Login;
               uzivatelLoginIdm = _uzivatelDetail.IdmLogin;

               // kontrola existence zauzivatele jiz jako zamestnance IDM
               if (UzivatelExistujeLoginZamestnanceIdm(_uzivatelDetail.Login))
               {
                   // An active IDM employee with the same login already exists, so creating
                   // another is blocked and the name, surname and login fields are locked.
                   btnDetailZalozitZamestnance.IsEnabled = false;
                   btnDetailZalozitZamestnance.ToolTip = "Uživatel existuje jak zaměstnanec v IDM (shoda v hodnotě Login)";
                   ZamknoutPolozkypatriciZamestnanci(true);
               }
               else
               {
                   btnDetailZalozitZamestnance.IsEnabled = true;
                   btnDetailZalozitZamestnance.ToolTip = "Uložit uživatele jako zaměstnance do IDM";
                   ZamknoutPolozkypatriciZamestnanci(false);
               }
 


               // admin nelze zmenit login
               if (_uzivatelDetail.Login.Trim().ToLower() == "admin")
               {
                   // The admin account's login box is disabled so the login cannot be changed.
                   txtDetailLogin.IsEnabled = false;

               }
           }

       }

       /// <summary>
       /// Locks or unlocks name, surname and login in the detail form, putting a lock icon with a
       /// tooltip beside them when locked.
       /// </summary>
       private void ZamknoutPolozkypatriciZamestnanci(bool zamknout=false)
       {
           if (zamknout)
           {
               imageJmeno.Source = imagePrijmeni.Source = imageLogin.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(@"/Syvafen.IDM.Client;component/Images/Icons/icon_lock.png", UriKind.Relative));
               imageJmeno.ToolTip = imagePrijmeni.ToolTip = imageLogin.ToolTip = " údaj je editovatelný pouze na kartě zaměstnance";
           }
           else
           {
               imageJmeno.Source = imagePrijmeni.Source = imageLogin.Source =  null;
               imageJmeno.ToolTip = imagePrijmeni.ToolTip = imageLogin.ToolTip = "";
           }
           txtDetailJmeno.IsReadOnly = txtDetailPrijmeni.IsReadOnly = txtDetailLogin.IsReadOnly = zamknout;
           // The AD picker is enabled exactly when the icons were cleared, that is when the fields
           // are not locked.
           btnDetailVybratZAD.IsEnabled = imageJmeno.Source == null ? true : false;

       }
       private void btnDetailVybratZAD_Click(object sender, RoutedEventArgs e)
       {
           // The dialog is modal, and its selection reaches the form only through the
           // UdalostDataVybrana event handler.
           frmFenix2ActiveDirectory frmActiveDirectory = new frmFenix2ActiveDirectory(true);
           frmActiveDirectory.UdalostDataVybrana += frmVyberZActiveDirectory_UdalostDataVybranaDetailUzivatele;

           frmActiveDirectory.ShowDialog();
       }

       /// <summary>
       /// Only a selection of exactly one AD user fills the detail form; an empty selection
       /// returns, and two or more are ignored.
       /// </summary>
       private void frmVyberZActiveDirectory_UdalostDataVybranaDetailUzivatele(object returnObject)
       {
           List<AD.ActiveDirectoryUser> aduzivatele = new List<AD.ActiveDirectoryUser>();
           aduzivatele = (List<AD.ActiveDirectoryUser>) returnObject;
           if (aduzivatele.Count == 0) { return; }
           if (aduzivatele.Count == 1)
           {
               AD.ActiveDirectoryUser aduzivatel = aduzivatele[0];

               // naplneni atrubutu zakladniho popisu uzivatele

               // textove atributy
               txtDetailDomena.Text = aduzivatel.Domena;
               txtDetailJmeno.Text = aduzivatel.Jmeno;
               txtDetailPrijmeni.Text = aduzivatel.Prijmeni;
               txtDetailLogin.Text = aduzivatel.Login;

               // An AD-picked user is switched to domain authentication.
               checkDetailDomenoveOverovani.IsChecked = true;
           }
       }

       /// <summary>
       /// Handles both states of the checkbox: it fills an empty domain box from the current
       /// Windows domain, and then lets the domain box or the password and IDM fields be edited,
       /// never both.
       /// </summary>
       private void checkDetailDomenoveOverovani_CheckedChanged(object sender, RoutedEventArgs e)
       {
           //prednastaveni obsahu pole AD domena z prihl.sit. pokud je zaslkrtnute pole AD oveřování a pole AD domena neni vyplneno
           CheckBox checkbox = (CheckBox)sender;

           if (checkbox.IsChecked.Value && txtDetailDomena.Text.Trim() == String.Empty)
               txtDetailDomena.Text = Environment.UserDomainName;

           //  definovani editace polozek hesla a IDM v oddile detail
           txtDetailHeslo.IsEnabled = txtDetailHesloOvereni.IsEnabled = !checkbox.IsChecked.Value;
           txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = !checkbox.IsChecked.Value;
           
               
           txtDetailDomena.IsEnabled = checkbox.IsChecked.Value;

       }

       private void checkDetailPripojeniIdm_Checked(object sender, RoutedEventArgs e)
       {
           // With domain authentication and a login present the IDM login is built as domain
           // backslash login; otherwise the stored IDM login is restored.
           if (checkDetailDomenoveOverovani.IsChecked.Value)
           {
               if (txtDetailLogin.Text.Trim() != String.Empty)
               {
                   txtDetailIdmLogin.Text = txtDetailDomena.Text + "\\" + txtDetailLogin.Text;
               }
               else
               {
                   txtDetailIdmLogin.Text = _uzivatelDetail.IdmLogin;
               }
           }
           else
           {
               txtDetailIdmLogin.Text = _uzivatelDetail.IdmLogin;
           }
       
           // pri domenovem overovani je pole s loginem zamceno
           if (checkDetailDomenoveOverovani.IsChecked.Value)
           {
               // Under domain authentication the IDM fields stay disabled even when the IDM
               // connection is checked.
               txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = !checkDetailDomenoveOverovani.IsChecked.Value;
               return;
           }
           CheckBox checkbox = (CheckBox) sender;
           txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = checkbox.IsChecked.Value;
         
       }

       private void checkDetailPripojeniIdm_Unchecked(object sender, RoutedEventArgs e)
       {
           CheckBox checkbox = (CheckBox)sender;
           // pri domenovem overovani je pole s loginem zamceno
           if (checkDetailDomenoveOverovani.IsChecked.Value)
           {
               // Same rule when unchecking: domain authentication keeps the IDM fields disabled.
               txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = !checkDetailDomenoveOverovani.IsChecked.Value;
               return;
         
           }
           // Without domain authentication, unchecking disables the IDM fields.
           txtDetailIdmLogin.IsEnabled = txtDetailIdmHeslo.IsEnabled = txtDetailIdmHesloOvereni.IsEnabled = checkbox.IsChecked.Value;
        }

       private void refreshSkupinyUzivatele(int IdUzivatel, Boolean zobrazitNeplatneZaznamy)
       {
           
           // The second argument true includes invalid memberships.
           dgSkupiny.ItemsSource = FenixIIUzivatelData.SeznamSkupinUzivatele(IdUzivatel, zobrazitNeplatneZaznamy);
      
       }

       /// <summary>
       /// Validates the detail form, copies it into _uzivatelDetail and writes it when it reports a
       /// change; it returns false on failed validation and otherwise the object's akceOk flag.
       /// </summary>
       private bool UzivatelDetailUlozit()
       {
           // overeni vyplnenosti povinnych hodnot a jejich spravnosti
           if (!OveritHodnotyFormularePredUlozenim(true)) { return false; }

           // naplneni hodnot novehi uzivatele na zaklade nastaveni formulare   
           _uzivatelDetail.AdAutentizace = checkDetailDomenoveOverovani.IsChecked.Value;
           _uzivatelDetail.Domena = txtDetailDomena.Text.Trim();
           _uzivatelDetail.Jmeno = txtDetailJmeno.Text.Trim();
           _uzivatelDetail.Prijmeni = txtDetailPrijmeni.Text.Trim();
           _uzivatelDetail.Login = txtDetailLogin.Text.Trim();
           _uzivatelDetail.Heslo = txtDetailHeslo.Password.Trim();
           _uzivatelDetail.Poznamka = txtDetailPoznamka.Text.Trim();
           if (!checkDetailPripojeniIdm.IsChecked.Value)
           {
               // With the IDM connection off the stored IDM login and password are emptied, so
               // turning the option off removes them on save.
               _uzivatelDetail.IdmLogin = string.Empty;
               _uzivatelDetail.IdmHeslo = string.Empty;
           }
           else
           {
               _uzivatelDetail.IdmLogin = txtDetailIdmLogin.Text.Trim();
               _uzivatelDetail.IdmHeslo = txtDetailIdmHeslo.Password.Trim();
           }
         
           _uzivatelDetail.Autologon = checkDetailAutologon.IsChecked.Value;
           _uzivatelDetail.Disabled = checkDetailUcetZablokovan.IsChecked.Value;
 
           // zde se zapise zmena uzivatele do databaze
           if (_uzivatelDetail.ZmenaUdaju)
           {
               // The write happens only when the object reports changed data; without a change
               // nothing is written, but akceOk is still returned.
               _uzivatelDetail.Ulozit();
           }
         

           return _uzivatelDetail.akceOk;
       }
   
       private void btnDetailSave_Click(object sender, RoutedEventArgs e)
       {
           // Saving needs an open user; after success the list view is shown again.
           if (_uzivatelDetail != null)
           {
               // zde se zapise zmena uzivatele do databaze
               if (!UzivatelDetailUlozit()) { return; }
               MessageBox.Show("Uživatel byl uložen.", "Uložení uživatele", MessageBoxButton.OK,  MessageBoxImage.Asterisk);

               _typZobrazeni = enTypZobrazeni.Prehled;
               zmenZobrazeni();

               e.Handled = true;
           }
       }

       private void checkDetailUcetZablokovan_Checked(object sender, RoutedEventArgs e)
       {
        
       }

       private void checkDetailUcetZablokovan_Unchecked(object sender, RoutedEventArgs e)
       {
         
       }

       private void checkDetailAutologon_Checked(object sender, RoutedEventArgs e)
       {
      
       }

       private void checkDetailAutologon_Unchecked(object sender, RoutedEventArgs e)
       {
         
       }

       private void checkAddDomenoveOverovani_CheckedChanged(object sender, RoutedEventArgs e)
       {
           //prednastaveni obsahu pole AD domena z prihl.sit. pokud je zaslkrtnute pole AD oveřování a pole AD domena neni vyplneno
           CheckBox checkbox = (CheckBox)sender;

           // Add-form counterpart of the detail handler: an empty domain box is filled from the
           // current Windows domain, and either the domain box or the password and IDM fields
           // become editable.
           if (checkbox.IsChecked.Value && txtAddDomena.Text.Trim() == String.Empty )
               txtAddDomena.Text = Environment.UserDomainName;

           //  definovani editace polozek hesla a IDM v oddile add
           txtAddHeslo.IsEnabled = txtAddHesloOvereni.IsEnabled = !checkbox.IsChecked.Value;
           txtAddIdmLogin.IsEnabled = txtAddIdmHeslo.IsEnabled = txtAddIdmHesloOvereni.IsEnabled = !checkbox.IsChecked.Value;


           txtAddDomena.IsEnabled = checkbox.IsChecked.Value;
       }

       private void checkAddUcetZablokovan_Checked(object sender, RoutedEventArgs e)
       {
          
       }

       private void checkAddUcetZablokovan_Unchecked(object sender, RoutedEventArgs e)
       {

       }
      
       private void checkAddPripojeniIdm_Checked(object sender, RoutedEventArgs e)
       {
           // Unlike the detail form, the IDM login is cleared rather than restored when it cannot
           // be built from domain and login.
           if (checkAddDomenoveOverovani.IsChecked.Value && txtAddLogin.Text.Trim() != String.Empty)
           {
               txtAddIdmLogin.Text = txtAddDomena.Text + "\\" + txtAddLogin.Text;
           }
           else
           {
               txtAddIdmLogin.Text = String.Empty;
           }

       
           CheckBox checkbox = (CheckBox)sender;
           // The IDM fields follow the checkbox even under domain authentication.
           txtAddIdmLogin.IsEnabled = txtAddIdmHeslo.IsEnabled = txtAddIdmHesloOvereni.IsEnabled = checkbox.IsChecked.Value;
       
       }

     

       private void checkAddPripojeniIdm_Unchecked(object sender, RoutedEventArgs e)
       {
           CheckBox checkbox = (CheckBox)sender;
           txtAddIdmLogin.IsEnabled = txtAddIdmHeslo.IsEnabled = txtAddIdmHesloOvereni.IsEnabled = checkbox.IsChecked.Value;
  
       }

    

       /// <summary>
       /// Resets every add-form control, empties the pending groups grid and id list, and disables
       /// the IDM fields.
       /// </summary>
       private void VyprazdnitFormularNovyObjekt()
       {
           // zanulovani atributu formulare
           checkAddDomenoveOverovani.IsChecked = false;
           txtAddDomena.Text = String.Empty;
           txtAddJmeno.Text = String.Empty;
           txtAddPrijmeni.Text = String.Empty;
           txtAddLogin.Text = String.Empty;
           txtAddHeslo.Clear();
           txtAddHesloOvereni.Clear();
           txtAddPoznamka.Text = String.Empty;
           checkAddUcetZablokovan.IsChecked = false;
           checkAddAutologon.IsChecked = false;
       
           checkAddPripojeniIdm.IsChecked = false;
           txtAddIdmLogin.Text = String.Empty;
           txtAddIdmHeslo.Clear();
           txtAddIdmHesloOvereni.Clear();
           txtAddIdmLogin.IsEnabled = txtAddIdmHeslo.IsEnabled = txtAddIdmHesloOvereni.IsEnabled = false;
           dgSkupinyAdd.Columns.Clear();
           dgSkupinyAdd.Items.Clear();
           // Grid rows and pending ids are cleared together so they stay in step.
           Array.Resize(ref seznamIdSkupinNovyUzivatel, 0);

        }

       private void btnDetailSkupinuPridat_Click(object sender, RoutedEventArgs e)
       {
           // The picker receives the user's current group ids along with the list type.
           frmFenix2Seznam frmSeznam = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2Skupiny, _uzivatelDetail.seznamIdSkupinUzivatele);
           frmSeznam.UdalostDataVybrana += frmFenix2Skupiny_UdalostDataVybranaProDetail;
            
           frmSeznam.ShowDialog();
       }

       private void frmFenix2Skupiny_UdalostDataVybranaProDetail(object returnObject)
       {
           List<FenixIISkupina> skupiny = new List<FenixIISkupina>();
           skupiny = (List<FenixIISkupina>) returnObject;
           // Each chosen group is written at once through ZaraditUzivateleDoSkupiny, and the list
           // is reloaded only when something was chosen.
           for (int i = 0; i < skupiny.Count; i++)
           {
               _skupinaDetail = skupiny[i];
               _uzivatelDetail.ZaraditUzivateleDoSkupiny(_skupinaDetail.IdSkupina);
           }
           if (skupiny.Count > 0)   refreshSkupinyUzivatele(_uzivatelDetail.IdUzivatel, true);
       }

       private void btnDetailSkupinuOdebrat_Click(object sender, RoutedEventArgs e)
       {
           if (dgSkupiny.SelectedItems.Count > 0)
           {
               if (MessageBox.Show("Vyřadit ze seznamu označené skupiny ?", "Vyřazení uživatele ze skupiny",
                                   MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) ==
                   MessageBoxResult.Yes)
               {
                   // Each marked group is removed from the user straight away; no save is needed
                   // afterwards.
                   for (int i = 0; i < dgSkupiny.SelectedItems.Count; i++)
                   {
                       FenixIISkupina skupina = new FenixIISkupina();
                       skupina = (FenixIISkupina)dgSkupiny.SelectedItems[i];
                       _uzivatelDetail.VyraditUzivateleZeSkupiny(skupina.IdSkupina);
                   }
                   refreshSkupinyUzivatele(_uzivatelDetail.IdUzivatel, true);
               }
           }
       }

       private void tabDetail_Selected(object sender, RoutedEventArgs e)
       {

       }

       private void tabAuditLog_Selected(object sender, RoutedEventArgs e)
       {
           // The audit log is reloaded each time its tab is selected.
           LoadAuditLog();
       }

       /// <summary>
       /// Makes Enter act like Tab in the forms: focus moves forward and keeps moving until it
       /// lands on a text or password box.
       /// </summary>
       private void tabDetailAdd_PreviewKeyUp(object sender, KeyEventArgs e)
       {
           if (e.Key == Key.Return)
           {
               if (e.Source is TextBox)
               {
                   (e.Source as TextBox).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
               }
               if (e.Source is PasswordBox)
               {
                   (e.Source as PasswordBox).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
               }
               // Non-input controls such as checkboxes and buttons are skipped by moving focus
               // again until an input box has it.
               var target = Keyboard.FocusedElement as UIElement;
               while (!(target is TextBox || target is PasswordBox))
               {
                   target.MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                   target = Keyboard.FocusedElement as UIElement;
               }
               e.Handled = true;
           }
       }

       private void txtDetailLogin_KeyUp(object sender, KeyEventArgs e)
       {
           // While the IDM connection is on, each key in the login box rebuilds the IDM login as
           // domain backslash login.
           if (checkDetailPripojeniIdm.IsChecked.Value)
           {
               txtDetailIdmLogin.Text = txtDetailDomena.Text + "\\" + txtDetailLogin.Text;
           }
       }

       private void btnAddSkupinuPridat_Click(object sender, RoutedEventArgs e)
       {
           // The picker gets the ids already chosen for the unsaved user.
           frmFenix2Seznam frmSeznam = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2Skupiny, this.seznamIdSkupinNovyUzivatel);
           frmSeznam.UdalostDataVybrana += frmFenix2Skupiny_UdalostDataVybranaNovyUzivatel;
        
           frmSeznam.ShowDialog();
       }

       /// <summary>
       /// Adds the picked groups to the unsaved user's grid only; nothing is written until
       /// btnPridatNovy_Click saves the user.
       /// </summary>
       private void frmFenix2Skupiny_UdalostDataVybranaNovyUzivatel(object returnObject)
       {
           List<FenixIISkupina> skupiny = new List<FenixIISkupina>();
           skupiny = (List<FenixIISkupina>) returnObject;
           // Columns are rebuilt on every pick, while existing rows are kept and new ones
           // appended.
           dgSkupinyAdd.Columns.Clear();
           DataGridTextColumn dgNazev = new DataGridTextColumn() { Header = "Název skupiny", Binding = new System.Windows.Data.Binding("Nazev"), Width = (200), SortDirection = System.ComponentModel.ListSortDirection.Ascending };
           dgNazev.CanUserSort = false;
           dgNazev.SortDirection = System.ComponentModel.ListSortDirection.Ascending;
           dgSkupinyAdd.Columns.Add(dgNazev);

           DataGridTextColumn dgPoznamka = new DataGridTextColumn() { Header = "Poznámka", Binding = new System.Windows.Data.Binding("Poznamka"), MinWidth = (300) };
           dgPoznamka.CanUserSort = false;
           dgSkupinyAdd.Columns.Add(dgPoznamka);

           foreach (var sk in skupiny)
           {
               dgSkupinyAdd.Items.Add(sk);
               // The id array grows by one per group, staying in step with the grid; [5] plus
               // groups 8 and 9 becomes [5, 8, 9].
               Array.Resize(ref seznamIdSkupinNovyUzivatel,seznamIdSkupinNovyUzivatel.Length + 1);
               seznamIdSkupinNovyUzivatel[seznamIdSkupinNovyUzivatel.Length-1] = sk.IdSkupina;
           }
           // The grid's view is sorted by group name.
           dgSkupinyAdd.Items.SortDescriptions.Add(new System.ComponentModel.SortDescription("Nazev", System.ComponentModel.ListSortDirection.Ascending));

       }

       private void btnAddSkupinuOdebrat_Click(object sender, RoutedEventArgs e)
       {
           if (dgSkupinyAdd.SelectedItems.Count > 0)
           {
               if (MessageBox.Show("Vyřadit ze seznamu označené skupiny ?", "Vyřazení uživatele ze skupiny",
                                   MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) ==
                   MessageBoxResult.Yes)
               {
                   // Ids are collected first because removing rows changes SelectedItems while it
                   // is being read.
                   List<int> idsVybrano = new List<int>();
                   for (int i = 0; i < dgSkupinyAdd.SelectedItems.Count; i++)
                   {
                       FenixIISkupina skupina = (FenixIISkupina)dgSkupinyAdd.SelectedItems[i];
                       idsVybrano.Add(skupina.IdSkupina);
               
                   }

                   foreach (var idSubjSkup in idsVybrano)
                   {
                       for (int i = 0; i < dgSkupinyAdd.Items.Count; i++)
                       {
                           if (((FenixIISkupina) dgSkupinyAdd.Items[i]).IdSkupina == idSubjSkup)
                           {
                               dgSkupinyAdd.Items.Remove(dgSkupinyAdd.Items[i]);
                               // The id is dropped by copying to a list, which removes its first
                               // occurrence, and copying back.
                               if (Array.IndexOf(seznamIdSkupinNovyUzivatel, idSubjSkup) >= 0)
                               {
                                   List<int> tmpseznamIdSkupinNovyUzivatel = new List<int>(seznamIdSkupinNovyUzivatel);
                                   tmpseznamIdSkupinNovyUzivatel.Remove(idSubjSkup);
                                   seznamIdSkupinNovyUzivatel = tmpseznamIdSkupinNovyUzivatel.ToArray();
                               }
                               
                           }
                       }
                   }
               }
           }
       }

       private void txtAddLogin_KeyUp(object sender, KeyEventArgs e)
       {
           // Add-form version of the login sync: while the IDM connection is on, the IDM login
           // follows domain backslash login.
           if (checkAddPripojeniIdm.IsChecked.Value)
           {
               txtAddIdmLogin.Text = txtAddDomena.Text + "\\" + txtAddLogin.Text;
           }
       }

       private void btnAddVybratZAD_Click(object sender, RoutedEventArgs e)
       {
           frmFenix2ActiveDirectory frmActiveDirectory = new frmFenix2ActiveDirectory(true);
           // Same AD picker as the detail form, but its result fills the add form.
           frmActiveDirectory.UdalostDataVybrana += frmVyberZActiveDirectory_UdalostDataVybranaNovyUzivatel;

           frmActiveDirectory.ShowDialog();
       }

       private void frmVyberZActiveDirectory_UdalostDataVybranaNovyUzivatel(object returnObject)
       {
           List<AD.ActiveDirectoryUser> aduzivatele = new List<AD.ActiveDirectoryUser>();
           aduzivatele = (List<AD.ActiveDirectoryUser>)returnObject;
           // As in the detail handler, only a single selected AD user is copied in.
           if (aduzivatele.Count == 0) { return; }
           if (aduzivatele.Count == 1)
           {
               AD.ActiveDirectoryUser aduzivatel = aduzivatele[0];

               // naplneni atrubutu zakladniho popisu uzivatele

               // textove atributy
               txtAddDomena.Text = aduzivatel.Domena;
               txtAddJmeno.Text = aduzivatel.Jmeno;
               txtAddPrijmeni.Text = aduzivatel.Prijmeni;
               txtAddLogin.Text = aduzivatel.Login;

               checkAddDomenoveOverovani.IsChecked = true;
           }
       }

       /// <summary>
       /// Saves the detail form, then registers the user as an IDM employee unless an active
       /// employee with the same AD login and domain exists, and returns to the list.
       /// </summary>
       [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes", Justification = "<Pending>")]
       private void btnDetailZalozitZamestnance_Click(object sender, RoutedEventArgs e)
       {
           // ulozeni hodnot formulare a zakladni kontroly
           if (!UzivatelDetailUlozit()) { return; }

           // kontrola povinnosti zaznamu pouze je login
           string nazevPolozky = String.Empty;
           // Login is checked again here although validation has already required it.
           if (string.IsNullOrEmpty(txtDetailLogin.Text.Trim()))
           {
               nazevPolozky = "Login";
           }

           // kontrola povinnosti vyplneni hodnot
           if (!String.IsNullOrEmpty(nazevPolozky))
           {
               MessageBox.Show("Položka " + nazevPolozky + " je povinná !", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
               return;
           }


           // kontrola existence v zamestnancich
           if (UzivatelExistujeLoginAdZamestnanceIdm(txtDetailLogin.Text.Trim(), txtDetailDomena.Text.Trim()))
           {
               // A match on AD login plus domain among active employees blocks creation.
               MessageBox.Show("Nelze uložit uživatele jako zaměstnance, protože už jako zaměstnanec existuje (nalezena shoda hodnoty pro login).", "Uložení zaměstnance", MessageBoxButton.OK, MessageBoxImage.Hand);
               return;
           }

           // uzivatel je zaroven zametnancem
           if (UlozitUzivateleJakoZamestnanceDoIDM())
           {
               MessageBox.Show("Uživatel byl uložen jako zaměstnanec do IDM.", "Uložení zaměstnance", MessageBoxButton.OK, MessageBoxImage.Asterisk);
           }

           // nastaveni platnosti dle IDM
           _typZobrazeni = enTypZobrazeni.Prehled;
           // The list view is shown after the attempt.
           zmenZobrazeni();

           e.Handled = true;
       }

       /// <summary>
       /// Creates an IDM employee from the detail or add form fields (chosen by detail), valid from
       /// the server date with the default end date; a failing save is rethrown as a DataException.
       /// </summary>
       [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes", Justification = "<Pending>")]
       private bool UlozitUzivateleJakoZamestnanceDoIDM(bool detail=true)
       {
           //osetreni, kdyz nenabyla ulozeni do IDM do poradku- musi sa to dat zachytit vyselk
           bool vysledekUlozeni = true;
           string domena, adlogin, jmeno, prijmeni, heslo;
           domena = detail ? txtDetailDomena.Text.Trim() : txtAddDomena.Text.Trim();
           adlogin = detail ? txtDetailLogin.Text.Trim() : txtAddLogin.Text.Trim();
           jmeno = detail ? txtDetailJmeno.Text.Trim() : txtAddJmeno.Text.Trim();
           prijmeni = detail ? txtDetailPrijmeni.Text.Trim() : txtAddPrijmeni.Text.Trim();
           heslo = detail ? txtDetailHeslo.Password.Trim() : txtAddHeslo.Password.Trim();
   
           // The server date comes from the Fenix2 storage connector and is used as the employee's
           // start of validity.
           Core.Data.DataConnector _dbConnector = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.Fenix2);

          
           DateTime platnostOd;

           var crypto = new Core.Data.Crypto();
           platnostOd = _dbConnector.getServerDate();

           // The password is stored through Crypto.Crypt, the AD user is built from domain and
           // login, and the validity end is Core.Defaults.DefaultDatetime.
           IDM.Business.Zamestnanec zamestnanec = new IDM.Business.Zamestnanec()
                                                  {

                                                      ADUzivatel = new AD.ActiveDirectoryUser(domena, adlogin),
                                                      Jmeno = jmeno,
                                                      Login = adlogin,
                                                      Prijmeni = prijmeni,
                                                      PlatnostOd = platnostOd,
                                                      PlatnostDo = Core.Defaults.DefaultDatetime,
                                                      Heslo = crypto.Crypt(heslo),
                                                      DuvodOd = "uživatel Fenix .NET",
                                                      DuvodDo = String.Empty
                                                  };
           var zamestnanciData = new ZamestnanecData();
           try
           {
               // Save takes the employee by ref, so the call may replace the instance.
               zamestnanciData.Save(ref zamestnanec);
           }   catch (Exception err)
           {
               vysledekUlozeni =  false;
               // The error is wrapped with a context message and rethrown to the caller.
               throw new Core.Exceptions.DataException("Chyba při uložení uživatele jako zaměstnance do IDM ", err);
           }

           return vysledekUlozeni;
       }

       /// <summary>
       /// Counts IDM employees with this login whose validity covers the current server time, and
       /// returns true when there is at least one.
       /// </summary>
       [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes", Justification = "<Pending>")]
       private bool UzivatelExistujeLoginZamestnanceIdm(string login)
       {
           bool existujeLogin = false;

           Core.Data.DataConnector _dbConnector = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.IDM);
           DateTime serverDateTime;
           serverDateTime = _dbConnector.getServerDateTime();

           OleDbCommand cmd = _dbConnector.GetNewCommand();
           // OleDb binds "?" placeholders by position, so parameters must be added in the same
           // order as they appear in the SQL; the names are not used for binding.
           cmd.Parameters.Add("@login", OleDbType.VarChar).Value = login;
           cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDateTime;
           // Hours, minutes and seconds are subtracted to get the start of today, so 14:35:20
           // becomes 00:00:00 of the same day; an employee whose validity ends today still counts.
           cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = serverDateTime.AddHours(-serverDateTime.Hour).AddMinutes(-serverDateTime.Minute).AddSeconds(-serverDateTime.Second);
           cmd.CommandText = "select count(*) from idm_zamestnanec where login=? AND platnost_od<=? AND platnost_do>=?";
           int? nalezenoZaznamu = _dbConnector.GetScalar(cmd);

           // A null count compares false, so no result means no match.
           if (nalezenoZaznamu > 0)
           {
               existujeLogin = true;
           }
 
           return existujeLogin;
       }

       /// <summary>
       /// Same check as UzivatelExistujeLoginZamestnanceIdm, but matching the AD login together
       /// with the domain.
       /// </summary>
       [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes", Justification = "<Pending>")]
       private bool UzivatelExistujeLoginAdZamestnanceIdm(string login, string domena)
       {
           bool existujeLogin = false;

           Core.Data.DataConnector _dbConnector = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.IDM);
           DateTime serverDateTime;
           serverDateTime = _dbConnector.getServerDateTime();

           OleDbCommand cmd = _dbConnector.GetNewCommand();
           cmd.Parameters.Add("@login", OleDbType.VarChar).Value = login;
           cmd.Parameters.Add("@domena", OleDbType.VarChar).Value = domena;
           cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDateTime;
           cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = serverDateTime.AddHours(-serverDateTime.Hour).AddMinutes(-serverDateTime.Minute).AddSeconds(-serverDateTime.Second);
           // Four positional parameters, added above in the order login, domain, start and end.
           cmd.CommandText = "select count(*) from idm_zamestnanec where ad_login=? AND domena=? AND platnost_od<=? AND platnost_do>=?";
           int? nalezenoZaznamu = _dbConnector.GetScalar(cmd);

           if (nalezenoZaznamu > 0)
           {
               existujeLogin = true;
           }

           return existujeLogin;
       }

       /// <summary>
       /// Validates the add form, saves a new user, assigns the pending groups and, unless an
       /// employee already exists, also creates an IDM employee.
       /// </summary>
       private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
       {

           // defaultni hodnota
           this.uzivatelLogin = String.Empty;
           // Emptying the snapshots makes validation compare logins with an empty string, so any
           // typed login is checked for duplicates.
           this.uzivatelLoginIdm = String.Empty;
           bool ulozitUzivateleZarovenJakoZamestnance = true;
           if (!OveritHodnotyFormularePredUlozenim()) { return; }
           
           // pokud je login uzivatele uz pouzit u zamestanance, tak se zobrazi dotaz, zda ma byt zaroven uzivatel reg.do FenixII
           if (UzivatelExistujeLoginAdZamestnanceIdm(txtAddLogin.Text.Trim(), txtAddDomena.Text.Trim()))
           {
               // No cancels the whole save; Yes saves the user without creating an employee.
               MessageBoxResult dotazOdpoved = MessageBox.Show("Nového uživatele nebude možné uložit jako zaměstnance do IDM, bude uložen pouze jako uživatel ve Fenix .NET. Chcet uživatele takto uložit ?", "Uložení nového uživatele", MessageBoxButton.YesNo, MessageBoxImage.Question);
               if (dotazOdpoved == MessageBoxResult.No){return;}
               ulozitUzivateleZarovenJakoZamestnance = false;
           }
           // a)  byly vyplněny hodnoty validní pro ulozeni do Fenix2
           // naplneni hodnot novehi uzivatele na zaklade nastaveni formulare
           FenixIIUzivatel noveUzivatel = new FenixIIUzivatel();
           noveUzivatel.AdAutentizace = checkAddDomenoveOverovani.IsChecked.Value;
           noveUzivatel.Domena = txtAddDomena.Text.Trim();
           noveUzivatel.Jmeno = txtAddJmeno.Text.Trim();
           noveUzivatel.Prijmeni = txtAddPrijmeni.Text.Trim();
           noveUzivatel.Login = txtAddLogin.Text.Trim();
           noveUzivatel.Heslo = txtAddHeslo.Password.Trim();
           noveUzivatel.Poznamka = txtAddPoznamka.Text.Trim();
           if (!checkAddPripojeniIdm.IsChecked.Value)
           {
               noveUzivatel.IdmLogin = string.Empty;
               noveUzivatel.IdmHeslo = string.Empty;
           }
           else
           {
               noveUzivatel.IdmLogin = txtAddIdmLogin.Text.Trim();
               noveUzivatel.IdmHeslo = txtAddIdmHeslo.Password.Trim();
           }
        
           noveUzivatel.Autologon = checkAddAutologon.IsChecked.Value;
           noveUzivatel.Disabled = checkAddUcetZablokovan.IsChecked.Value;

            
           // b) podari se ulozit do Fenx2
           int idUzivatel = noveUzivatel.UlozitNovyZaznam(0);
           // A positive returned id is stored on the object; success is then judged by akceOk, not
           // by the id.
           if (idUzivatel > 0)
           {
               noveUzivatel.IdUzivatel = idUzivatel;
           }

           if (!noveUzivatel.akceOk) { return; }

     
           // trideni uzivatele do skupin pouze v pipade uspesneho vlozeni noveho uzivatele
           if (noveUzivatel.akceOk)
           {          
               // pokud je seznam skupin v pamati >0, tak se vybirají hodnoty a volá se sp na jejich uložení do FenixII
               if (dgSkupinyAdd.Items.Count> 0)
               {
                   // Pending groups are written only after the user exists, taken from the grid
                   // rows.
                   for (int i = 0; i < dgSkupinyAdd.Items.Count; i++)
                   {
                      _skupinaDetail = (FenixIISkupina) dgSkupinyAdd.Items[i];
                      noveUzivatel.ZaraditUzivateleDoSkupiny(_skupinaDetail.IdSkupina);
                   }
               }
         

           }

           // d) uložit uzivatele jako zamestnance do IDM v pripade uspesneho ulozeni do Fenix2
           if (ulozitUzivateleZarovenJakoZamestnance)
           {
               // detail = false makes the employee take its values from the add form, which is
               // cleared only after this call.
               UlozitUzivateleJakoZamestnanceDoIDM(false);
               MessageBox.Show("Nový uživatel Fenix .NET byl uložen (je uložen také jako nový zaměstnanec v IDM).", "Uložení zaměstnance", MessageBoxButton.OK, MessageBoxImage.Asterisk);

           }
           else
           {
               MessageBox.Show("Nový uživatel Fenix .NET byl uložen.", "Uložení zaměstnance", MessageBoxButton.OK, MessageBoxImage.Asterisk);
           
           }    
           // The add form is emptied but the add view stays open for the next user.
           VyprazdnitFormularNovyObjekt();
       }

       private void btnAplikaceOdebratFenix2_Click(object sender, RoutedEventArgs e)
       {
           // Access to each marked application is removed at once, then the list for the current
           // entry is reloaded.
           if (lvAplikace.SelectedItems.Count > 0)
           {
               string text = lvAplikace.SelectedItems.Count > 1 ? "označeným aplikacím ?" : "označené aplikaci ?";
               if (MessageBox.Show("Odebrat uživateli přístup k " + text, "Odebrání uživatele z aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) ==
                MessageBoxResult.Yes)
               {
                   for (int i = 0; i < lvAplikace.SelectedItems.Count; i++)
                   {
                       Fenix2Aplikace aplikace = (Fenix2Aplikace)lvAplikace.SelectedItems[i];
                       //odebrat uzivatele z aplikace
                       Fenix2SubjektAplikace opravneni = new Fenix2SubjektAplikace();
                       opravneni.IdAplikace = aplikace.IdAplikace;
                       opravneni.Id = _uzivatelDetail.IdUzivatel;
                       opravneni.SubjektOdebratZAplikace();
                   }
                   // Uses _detailFenix2, so an entry must have been chosen in the combo.
                   refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelDetail.IdUzivatel);

               }
           }

       }

       private void btnAplikacePridatFenix2_Click(object sender, RoutedEventArgs e)
       {
           // The picker receives the current entry and the application types already held, kept by
           // refreshSeznamAplikaciUzivatele.
           frmFenix2Seznam frmSeznam = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2AplikaceUzivateleF2, _detailFenix2.IdFenix, seznamTypyAplikaciUzivateleF2);
           frmSeznam.UdalostDataVybranaOpravneniF2 += frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail;
          
           frmSeznam.ShowDialog();
       }

       /// <summary>
       /// Grants each chosen application to the open user, with the admin flag taken from the
       /// dialog for all of them.
       /// </summary>
       private void frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail(object returnObject, bool jeAdministrator)
       {
           List<Fenix2Aplikace> aplikace = new List<Fenix2Aplikace>();
           aplikace = (List<Fenix2Aplikace>)returnObject;
           foreach (Fenix2Aplikace apl in aplikace)
           {
               Fenix2SubjektAplikace subjektApl = new Fenix2SubjektAplikace();
               subjektApl.Id = _uzivatelDetail.IdUzivatel;
               subjektApl.IdAplikace = apl.IdAplikace;
               subjektApl.NazevAplikace = apl.Nazev;
               subjektApl.JeAdmin = jeAdministrator;
               subjektApl.SubjektPridatKAplikaci();

           }
           // The list is reloaded once for each chosen application.
           for (int i = 0; i < aplikace.Count; i++)
           {
               if (aplikace.Count > 0) refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelDetail.IdUzivatel);
           }
       }

       private void tabOpravneniFenixII_MouseUp(object sender, MouseButtonEventArgs e)
       {
           // Marking the event handled keeps the click from bubbling up past the tab.
           e.Handled = true;
       }

       /// <summary>
       /// Loads the open user's applications for one entry, records their types, binds the list and
       /// shows permissions for the first one; a zero user id does nothing.
       /// </summary>
       private void refreshSeznamAplikaciUzivatele(int idFenix, int idUzivatel)
       {
           if (idUzivatel != 0)
           {
               // The query uses _uzivatelDetail.IdUzivatel rather than the idUzivatel parameter.
               List<Fenix2Aplikace> aplikace = Fenix2AplikaceData.SeznamAplikaciUzivatele(idFenix,
                                                                                          _uzivatelDetail.IdUzivatel);
               //ulozit seznam nabidky aplikaci, u kteryvh cloek m opravneni, pro kontrolu, kdyz ho prirazuji jako predpokladane - nelze pridat znova stejnou aplikaci exception insert PK
               this.seznamTypyAplikaciUzivateleF2 = new int[0];
               // The array has one slot more than there are applications, and that last slot stays
               // 0; three applications give [t1, t2, t3, 0].
               Array.Resize(ref seznamTypyAplikaciUzivateleF2, aplikace.Count + 1);
               int seqN = 0;
               foreach (Fenix2Aplikace apl in aplikace)
               {
                   this.seznamTypyAplikaciUzivateleF2[seqN] = apl.Typ;
                   seqN = seqN + 1;
               }


               // The old permission panel is cleared before the first application is selected and
               // shown.
               lvAplikace.ItemsSource = aplikace;
               // vyčistit div s opravnením
               dockOpravneni.Children.Clear();
               
               // zobrazit opravneni vybraneho uzivatele k prvni aplikaci
               if (aplikace.Count> 0)
               {
                   lvAplikace.SelectedIndex = 0;
                   Fenix2Aplikace apl = (Fenix2Aplikace)lvAplikace.SelectedItem;
                   if (apl != null)
                       ZobrazitOpravneniAplikace(apl);
               }
           }
       }

       private void CbF2FenixySelectionChanged(object sender, SelectionChangedEventArgs e)
       {
           // The override cursor applies to the whole application until it is reset to null below.
           Mouse.OverrideCursor = Cursors.Wait;
           if (_uzivatelDetail != null && cbF2Fenixy.Items.Count > 0)
           {
               // The chosen entry is stored in the static field that the application handlers use.
               _detailFenix2 = (Fenix2Fenix) cbF2Fenixy.SelectedItem;
               if (_detailFenix2 != null)
               {
                   refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelDetail.IdUzivatel);
               }
           }
           Mouse.OverrideCursor = null;
       }

       /// <summary>
       /// Builds a fresh permission panel for the open user and the given application under the
       /// current entry.
       /// </summary>
       private void ZobrazitOpravneniAplikace(Fenix2Aplikace aplikace)
       {
           if (aplikace != null)
           {
               this.Cursor = System.Windows.Input.Cursors.Wait;


               if (this._uzivatelDetail != null)
               {
                   int idSubjektu = _uzivatelDetail.IdUzivatel;

                   // With a zero user id the cursor is restored and no panel is built.
                   if (idSubjektu == 0)
                   {
                       Label lab = new Label();
                       lab.Content = "Uživatele není přiřazen k aplikaci " + aplikace.Nazev + ".";
                       this.Cursor = System.Windows.Input.Cursors.Arrow;
                       return;
                   }
                   Fenix2SubjektAplikace  aplikaceUzivatel = new Fenix2SubjektAplikace();
                   aplikaceUzivatel.Id = idSubjektu;
                   aplikaceUzivatel.IdAplikace = aplikace.IdAplikace;
                   aplikaceUzivatel.IdFenix = aplikace.IdFenix;
                   
                   lblF2Opravneni.Content = "Oprávnění uživatele k aplikaci " + aplikace.Nazev + ":";
                            
                   dockOpravneni.Children.Clear();
                   // A new permission control is created on every display, given the application,
                   // the current entry and the user-application link.
                   dockOpravneni.Children.Add(new ucFenix2Opravneni(aplikace,
                                                                      _detailFenix2,
                                                                      aplikaceUzivatel,
                                                                      true,
                                                                      false
                                                                      ));
                   
               }
               this.Cursor = System.Windows.Input.Cursors.Arrow;
           }
       }

       private void lvAplikace_MouseUp(object sender, MouseButtonEventArgs e)
       {
           // Shows the permissions of whichever application is selected when the mouse is
           // released.
           if ((ListViewItem)sender != null)
           {
               Fenix2Aplikace apl = (Fenix2Aplikace)lvAplikace.SelectedItem;
               if (apl != null)
               {
                   ZobrazitOpravneniAplikace(apl);
               }
               e.Handled = true;
           }
       }

       /// <summary>
       /// Loads the list of entries into the combo and selects the first when there is one.
       /// </summary>
       private void NaplnitKomboFenixu()
       {
           Mouse.OverrideCursor = Cursors.Wait;

           // The argument false is passed as is; a null result leaves the combo unchanged.
           var fenixy = Fenix2FenixyData.SeznamFenixu(false);
           if (fenixy != null)
           {
               cbF2Fenixy.ItemsSource = fenixy;
               if (fenixy.Count > 0)
               {               
                   cbF2Fenixy.SelectedIndex = 0;
               }
           }
           Mouse.OverrideCursor = null;
       }
    }
}
