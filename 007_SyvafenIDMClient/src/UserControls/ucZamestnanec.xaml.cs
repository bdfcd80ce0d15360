/*
 * A WPF user control for employee records. It lists them, adds new ones, edits or disables the one
 * opened from the list, and manages its agenda accesses, client function rights and accounts in
 * the FenixII and Fenix1 stores. The field _typZobrazeni picks a view mode, which RunViewChange
 * applies when the control loads and after most actions. Double-clicking a list row calls
 * FillEmployeeDetail, which sets _zamestananecDetail. The detail, credential, disable and agenda
 * handlers then act on that employee. The FenixII handlers also need _uzivatelFenix2 and
 * _detailFenix2, which only ZobrazitOpravneniUzivateleProAplikaceFenixII and
 * CbF2FenixySelectionChanged fill.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Data;
using Syvafen.KZR.Business;
namespace Syvafen.IDM.Client.UserControls {
	public partial class ucZamestnanec : UserControl {
		/// <summary>
		/// Current view mode. Handlers change it and then call RunViewChange to show the matching
		/// tabs; UserControlUnloaded puts back _defaultZobrazeni, so a reloaded control opens in
		/// the mode it was built with.
		/// </summary>
		enTypZobrazeni _typZobrazeni;
		readonly enTypZobrazeni _defaultZobrazeni;
		/// <summary>
		/// The employee shown in the detail tab, set only by FillEmployeeDetail. It stays null
		/// until a non-null employee is passed to the constructor or a list row is double-clicked,
		/// and the handlers that read it do not check for null.
		/// </summary>
		Zamestnanec _zamestananecDetail;
		readonly OVM _organVerejneMoci;
		/// <summary>
		/// Its sign selects the control RunViewChange puts back in Struktura mode: a positive id
		/// opens ucFyzickaStruktura, a negative one opens ucLogickaStruktura with the sign flipped,
		/// and zero adds nothing.
		/// </summary>
		readonly int? _strukturaId;
		readonly int? _strukturaNadrizeneId;
		/// <summary>
		/// Static, so every instance of this control shares the Fenix picked in cbF2Fenixy; the add
		/// and remove handlers read its IdFenix and fail with a null reference until a Fenix has
		/// been selected.
		/// </summary>
		static Fenix2Fenix _detailFenix2;
		/// <summary>
		/// Looked up by login in ZobrazitOpravneniUzivateleProAplikaceFenixII; its IdUzivatel is
		/// the subject id used when apps are added or removed.
		/// </summary>
		private FenixIIUzivatel _uzivatelFenix2 = null;
		/// <summary>
		/// Type codes of the apps the user already has in the selected Fenix, filled by
		/// refreshSeznamAplikaciUzivatele and passed to the app picker; its length is the app count
		/// plus one, so the last slot stays 0.
		/// </summary>
		private int[] seznamTypyAplikaciUzivateleF2 = new int[0];
		private string _fenix2Jmeno = string.Empty;
		private string _fenix2Prijmeni = string.Empty;
		/// <summary>
		/// Set only after btnDetailDoFenix2_Click creates a FenixII user and cleared on each list
		/// double-click; tabOpravneniFenixII_MouseUp reloads the FenixII rights only while it is
		/// true.
		/// </summary>
		bool _znovuNacistOpravneniFenix2;
		private bool _zobrazitNabidkuFenixII;
		private bool _zobrazitNabidkuFenixI;
		/// <summary>
		/// True after a successful login and password change; BtnZpetClick reloads the list only
		/// then, so the grid shows the new login.
		/// </summary>
		bool _zmenaHeslaLoginu = false;
		/// <summary>
		/// Two line breaks, used to separate paragraphs in message box texts.
		/// </summary>
		string _odrad = Environment.NewLine + Environment.NewLine;
		/// <summary>
		/// Login buffer resized to the list's row count on each FenixII sync and sent to the user
		/// picker.
		/// </summary>
		private string[] seznamLoginu = new string[0];
		/// <summary>
		/// The license flags are read once per instance, when it is constructed; a license change
		/// takes effect only in a newly created control.
		/// </summary>
		bool isLicensedKZR = Core.License.LicenseHolder.IsFeatureLicensed(Core.License.LicensedFeature.KZR);
		bool isLicensedIDM = Core.License.LicenseHolder.IsFeatureLicensed(Core.License.LicensedFeature.IDM);
		/// <summary>
		/// InitializeComponent must run first because every later line touches named controls. When
		/// detailZamest is null no detail is loaded, and the list is filled before the tabs are
		/// arranged, which happens later in UserControlLoaded.
		/// </summary>
		public ucZamestnanec(enTypZobrazeni typZobrazeni, Zamestnanec detailZamest, OVM ovm, int? strukturaId = null, int? strukturaNadrizeneId = null, bool zobrazitNabidkuFenixII = false, bool zobrazitNabidkuFenixI = false) {
			InitializeComponent();
			FillTextsFromResources();
			_typZobrazeni = typZobrazeni;
			_defaultZobrazeni = typZobrazeni;
			_zobrazitNabidkuFenixII = zobrazitNabidkuFenixII;
			_zobrazitNabidkuFenixI = zobrazitNabidkuFenixI;
			// Collapsed removes the FenixII tab from the layout; Hidden, used for the buttons
			// below, keeps their space.
			tabOpravneniFenixII.Visibility = _zobrazitNabidkuFenixII ? Visibility.Visible : Visibility.Collapsed;
			btnDetailDoFenix2.Visibility = Visibility.Hidden;
			btnFxSync.Visibility = _zobrazitNabidkuFenixI ? Visibility.Visible : Visibility.Collapsed;
			// With only KZR licensed, the client rights tab is renamed for KZR.
			if (isLicensedKZR && !isLicensedIDM) {
				tabOpravneniKlient.Header = "Oprávnění ke klientu KZR";
			}
			// With neither license, the tab control tcDetail is collapsed; RunViewChange repeats
			// this in Detail view.
			if (!isLicensedKZR && !isLicensedIDM) {
				tcDetail.Visibility = Visibility.Collapsed;
			}
			if (detailZamest != null) {
				FillEmployeeDetail(detailZamest);
			}
			_organVerejneMoci = ovm;
			_strukturaId = strukturaId;
			_strukturaNadrizeneId = strukturaNadrizeneId;
			// This replaces the visibility set from zobrazitNabidkuFenixI above, so the sync
			// button depends only on whether the FENIX store is configured.
			btnFxSync.Visibility = CheckFenixStore() ? Visibility.Visible : Visibility.Hidden;
			LoadDataGrid();
		}
		/// <summary>
		/// Returns false when reading the FENIX store config throws or when its server or database
		/// name is empty, and true otherwise.
		/// </summary>
		private bool CheckFenixStore() {
			try {
				var fenix = new SQLConfig(SQLConfig.enUloziste.FENIX);
				if (fenix.Database == "" || fenix.Server == "") {
					return false;
				}
				return fenix != null;
			} catch {
				return false;
			}
		}
		/// <summary>
		/// Sets label texts and tab headers from resource strings. The add-form and detail-form
		/// labels for the same field share one resource, so both forms read alike.
		/// </summary>
		void FillTextsFromResources() {
			lblTitle.Content = Properties.Resources.ucZamestnanecTitle;
			tabAdd.Header = Properties.Resources.ucZamestnanecTabPridat;
			tabList.Header = Properties.Resources.ucZamestnanecTabSeznam;
			tabAdd.Header = Properties.Resources.ucZamestnanecTabPridat;
			lblPridatOsobni.Content = IDM.Properties.Resources.DetailZamOsobniCislo;
			lblDetailZamestnanceOsobni.Content = IDM.Properties.Resources.DetailZamOsobniCislo;
			lblPridatZamestnanceJmeno.Content = IDM.Properties.Resources.DetailZamJmeno;
			lblDetailZamestnanceJmeno.Content = IDM.Properties.Resources.DetailZamJmeno;
			lblPridatZamestnancePrijmeni.Content = IDM.Properties.Resources.DetailZamPrijmeni;
			lblDetailZamestnancePrijmeni.Content = IDM.Properties.Resources.DetailZamPrijmeni;
			lblPridatZamestnanceDatNarozeni.Content = IDM.Properties.Resources.DetailZamDatumNar;
			lblDetailZamestnanceDatNarozeni.Content = IDM.Properties.Resources.DetailZamDatumNar;
			lblPridatZamestnanceLogin.Content = IDM.Properties.Resources.DetailZamLogin;
			lblDetailZamestnanceLogin.Content = IDM.Properties.Resources.DetailZamLogin;
			lblPridatZamestnanceHeslo.Content = IDM.Properties.Resources.DetailZamHeslo;
			lblPridatZamestnanceLoginAD.Content = IDM.Properties.Resources.DetailZamDomenovyLogin;
			lblDetailZamestnanceLoginAD.Content = IDM.Properties.Resources.DetailZamDomenovyLogin;
			lblPridatZamestnanceDomena.Content = IDM.Properties.Resources.DetailZamDomena;
			lblDetailZamestnanceDomena.Content = IDM.Properties.Resources.DetailZamDomena;
			lblPridatZamestnanceEMail.Content = IDM.Properties.Resources.DetailZamMail;
			lblDetailZamestnanceEMail.Content = IDM.Properties.Resources.DetailZamMail;
			lblPridatZamestnanceTelefon.Content = IDM.Properties.Resources.DetailZamTelefon;
			lblDetailZamestnanceTelefon.Content = IDM.Properties.Resources.DetailZamTelefon;
			lblPridatZamestnanceLokalita.Content = IDM.Properties.Resources.DetailZamLokalita;
			lblDetailZamestnanceLokalita.Content = IDM.Properties.Resources.DetailZamLokalita;
			lblPridatZamestnanceJeExterni.Content = IDM.Properties.Resources.DetailZamJeExterni;
			lblDetailZamestnanceJeExterni.Content = IDM.Properties.Resources.DetailZamJeExterni;
			lblPridatZamestnanceNastupDne.Content = IDM.Properties.Resources.DetailZamNastup;
			lblDetailZamestnanceNastupDne.Content = IDM.Properties.Resources.DetailZamNastup;
			lblPridatZamestnanceVystupDne.Content = IDM.Properties.Resources.DetailZamVystup;
			lblDetailZamestnanceVystupDne.Content = IDM.Properties.Resources.DetailZamVystup;
			lblPridatZamestnanceDuvodOd.Content = IDM.Properties.Resources.DetailDuvodOd;
			lblDetailZamestnanceDuvodOd.Content = IDM.Properties.Resources.DetailDuvodOd;
			lblPridatZamestnanceDuvodDo.Content = IDM.Properties.Resources.DetailDuvodDo;
			lblDetailZamestnanceDuvodDo.Content = IDM.Properties.Resources.DetailDuvodDo;
			lblPridatZamestnancePlatnostOd.Content = IDM.Properties.Resources.DetailPlatnostOd;
			lblDetailZamestnancePlatnostOd.Content = IDM.Properties.Resources.DetailPlatnostOd;
			lblPridatZamestnancePlatnostDo.Content = IDM.Properties.Resources.DetailPlatnostDo;
			lblDetailZamestnancePlatnostDo.Content = IDM.Properties.Resources.DetailPlatnostDo;
		}
		/// <summary>
		/// Resets the add form after an insert. txtPridatOsobni and txtPridatZamestnanceLoginAD are
		/// not cleared here and keep their text.
		/// </summary>
		void ClearTextEmployeeDetail() {
			txtPridatZamestnanceDomena.Text = "";
			txtPridatZamestnanceDuvodDo.Text = "";
			txtPridatZamestnanceDuvodOd.Text = "";
			txtPridatZamestnanceEMail.Text = "";
			txtPridatZamestnanceHeslo.Text = "";
			txtPridatZamestnanceJmeno.Text = "";
			txtPridatZamestnanceLogin.Text = "";
			txtPridatZamestnanceLokalita.Text = "";
			txtPridatZamestnancePrijmeni.Text = "";
			txtPridatZamestnanceTelefon.Text = "";
			// Setting a DatePicker's Text to an empty string clears its selected date, so the next
			// insert reads SelectedDate as null.
			dtpPridatZamestnanceNastupDne.Text = "";
			dtpPridatZamestnancePlatnostDo.Text = "";
			dtpPridatZamestnancePlatnostOd.Text = "";
			dtpPridatZamestnanceVystupDne.Text = "";
			dtpPridatZamestnanceDatNarozeni.Text = "";
			chbPridatZamestnanceJeExterni.IsChecked = false;
		}
		/// <summary>
		/// Copies the employee into the detail form and loads its access grids, audit log and
		/// agenda part list. A null argument returns at once and leaves the previous employee in
		/// place.
		/// </summary>
		void FillEmployeeDetail(Zamestnanec zamest) {
			if(zamest == null) {
				return;
			}
			// Assigned before the loaders below, because LoadSubDataGrid, LoadAuditLog and the
			// agenda handlers read the field rather than the parameter.
			_zamestananecDetail = zamest;
			// ADUzivatel must not be null here, since its Domena and Login are read without a
			// check.
			txtDetailZamestnanceDomena.Text = _zamestananecDetail.ADUzivatel.Domena;
			txtDetailZamestnanceDuvodDo.Text = _zamestananecDetail.DuvodDo;
			txtDetailZamestnanceDuvodOd.Text = _zamestananecDetail.DuvodOd;
			txtDetailZamestnanceEMail.Text = _zamestananecDetail.Mail;
			txtDetailZamestnanceOsobni.Text = Convert.ToString(_zamestananecDetail.OsobniCislo);
			txtDetailZamestnanceJmeno.Text = _zamestananecDetail.Jmeno;
			txtDetailZamestnanceLogin.Text = _zamestananecDetail.Login;
			// The password box is emptied on each load, so the credentials button only acts on a
			// password typed for this employee.
			txtDetailHeslo.Password = "";
			txtDetailZamestnanceLokalita.Text = _zamestananecDetail.Lokalita;
			txtDetailZamestnancePrijmeni.Text = _zamestananecDetail.Prijmeni;
			txtDetailZamestnanceTelefon.Text = _zamestananecDetail.Telefon;
			txtDetailZamestnanceLoginAD.Text = _zamestananecDetail.ADUzivatel.Login;
			// The dates are written as text and parsed back by the pickers; a null value gives an
			// empty string and an empty picker.
			dtpDetailZamestnanceNastupDne.Text = Convert.ToString(_zamestananecDetail.Nastup);
			dtpDetailZamestnancePlatnostDo.Text = Convert.ToString(_zamestananecDetail.PlatnostDo);
			dtpDetailZamestnancePlatnostOd.Text = Convert.ToString(_zamestananecDetail.PlatnostOd);
			dtpDetailZamestnanceVystupDne.Text = Convert.ToString(_zamestananecDetail.Vystup);
			dtpDetailZamestnanceDatNarozeni.Text = Convert.ToString(_zamestananecDetail.DatumNarozeni);
			chbDetailZamestnanceJeExterni.IsChecked = _zamestananecDetail.JeExterni;
			LoadSubDataGrid();
			LoadAuditLog();
			// Oprávnění ke klientovi
			lblOpravneniTitle.Content = "Oprávnění pro zaměstnance " + zamest.CeleJmeno;
			// Items are added in the enum's value order. CbCastiAgendySelectionChanged turns the
			// selected index into index + 1, so this order must match the enum for the right
			// function list to load.
			cbCastiAgendy.Items.Clear();
			foreach (enCastAgendy castAgendy in Enum.GetValues(typeof(enCastAgendy))) {
				string agenda = "";
				// A value with no case here still adds an empty item, which keeps the list indices
				// in line with the enum order.
				switch (castAgendy) {
					case enCastAgendy.IDM:
						// With only KZR licensed, the IDM agenda part is shown as KZR.
						if (Core.License.LicenseHolder.IsFeatureLicensed(Core.License.LicensedFeature.KZR) && !Core.License.LicenseHolder.IsFeatureLicensed(Core.License.LicensedFeature.IDM)) {
							agenda = "KZR";
						} else {
							agenda = "IDM";
						}
						break;
					case enCastAgendy.Zamestnanci:
						agenda = "Zaměstnanci";
						break;
					case enCastAgendy.FyzickaStruktura:
						agenda = "Fyzická struktura";
						break;
					case enCastAgendy.LogickaStruktura:
						agenda = "Logická struktura";
						break;
				}
				cbCastiAgendy.Items.Add(agenda);
			}
			if (cbCastiAgendy.Items.Count > 0) {
				cbCastiAgendy.SelectedIndex = 0;
			}
		}
		/// <summary>
		/// The checkbox is read as a bool, where an indeterminate null gives false. Checked loads
		/// GetListOfAllEmployees, and unchecked or indeterminate loads GetListOfActiveEmployees.
		/// </summary>
		void LoadDataGrid() {
			bool platneZaznamy = Convert.ToBoolean(checkPlatneZaznamy.IsChecked);
			dgSeznamZamestnanci.ItemsSource = platneZaznamy ? Zamestnanec.GetListOfAllEmployees() : Zamestnanec.GetListOfActiveEmployees();
		}
		/// <summary>
		/// The same checkbox rule chooses between all and active accesses of the opened employee.
		/// The agenda access grid is reloaded as well, without a filter.
		/// </summary>
		void LoadSubDataGrid() {
			bool platneZaznamy = Convert.ToBoolean(checkDetailAisPlatneZaznamy.IsChecked);
			dgSeznamZamestnancuPristupy.ItemsSource = platneZaznamy ? _zamestananecDetail.GetUserAllAccesses() : _zamestananecDetail.GetUserActiveAccesses();
			dgPristupyAgenda.ItemsSource = _zamestananecDetail.GetEmployeeAccessesToAgendas();
		}
		/// <summary>
		/// Audit entries are requested for the Zamestnanec class and the opened employee's id.
		/// </summary>
		void LoadAuditLog() {
			dgAuditLog.ItemsSource = Seznamy.DejAuditLog(enTrida.Zamestnanec, _zamestananecDetail.IdZamestnanec);
		}
		/// <summary>
		/// In Struktura mode with a structure id, the parent DockPanel's content is replaced by the
		/// structure control and the method returns. For example, _strukturaId = -7 adds
		/// ucLogickaStruktura with 7. In any other mode, only the tabs for that mode are shown and
		/// selected.
		/// </summary>
		void RunViewChange() {
			if(_typZobrazeni == enTypZobrazeni.Struktura && _strukturaId.HasValue) {
				// When the parent is not a DockPanel, nothing is replaced, but the method still
				// returns without touching the tabs.
				if(Parent is DockPanel parent) {
					parent.Children.Clear();
					if(_strukturaId > 0) {
						parent.Children.Add(new ucFyzickaStruktura(_organVerejneMoci, 13, _strukturaId, _strukturaNadrizeneId));
					}
					if(_strukturaId < 0) {
						parent.Children.Add(new ucLogickaStruktura(null, _organVerejneMoci, 13, _strukturaId * -1, _strukturaNadrizeneId));
					}
				}
				return;
			}
			// A mode with no case here, including Struktura without a structure id, leaves the
			// tabs as they are.
			switch(_typZobrazeni) {
				// Novy shows only the add tab.
				case enTypZobrazeni.Novy:
					tabDetail.Visibility = Visibility.Collapsed;
					tabList.Visibility = Visibility.Collapsed;
					tabAuditLog.Visibility = Visibility.Collapsed;
					tabOpravneniKlient.Visibility = Visibility.Collapsed;
					tabAdd.Visibility = Visibility.Visible;
					tabOpravneniFenixI.Visibility = Visibility.Collapsed;
					tabOpravneniFenixII.Visibility = Visibility.Collapsed;
					tabAdd.IsSelected = true;
					break;
				// Detail shows the detail, audit log and client rights tabs and hides the FenixI
				// and FenixII takeover buttons.
				case enTypZobrazeni.Detail:
					tabAdd.Visibility = Visibility.Collapsed;
					tabList.Visibility = Visibility.Collapsed;
					tabAuditLog.Visibility = Visibility.Visible;
					tabOpravneniKlient.Visibility = Visibility.Visible;
					if (!isLicensedKZR && !isLicensedIDM) {
						tcDetail.Visibility = Visibility.Collapsed;
					}
					tabDetail.Visibility = Visibility.Visible;
					butPrevzidFI.Visibility = Visibility.Hidden;
					btnDetailDoFenix2.Visibility = Visibility.Hidden;
					if(_zobrazitNabidkuFenixII) {
						tabOpravneniFenixII.Visibility = Visibility.Collapsed;
					}
					tabDetail.IsSelected = true;
					break;
				// Prehled shows only the list tab.
				case enTypZobrazeni.Prehled:
					tabAdd.Visibility = Visibility.Collapsed;
					tabDetail.Visibility = Visibility.Collapsed;
					tabAuditLog.Visibility = Visibility.Collapsed;
					tabOpravneniKlient.Visibility = Visibility.Collapsed;
					tabOpravneniFenixII.Visibility = Visibility.Collapsed;
					tabOpravneniFenixI.Visibility = Visibility.Collapsed;
					tabList.Visibility = Visibility.Visible;
					tabList.IsSelected = true;
					break;
			}
		}
		/// <summary>
		/// Opens the role dialog for the selected agenda access row and does nothing when no row is
		/// selected.
		/// </summary>
		void ShowRoleDialog() {
			if(dgPristupyAgenda.SelectedItem == null) {
				return;
			}
			frmUserRole frmUserRoleDialog = new frmUserRole((AgendaUzivatel)dgPristupyAgenda.SelectedItem);
			frmUserRoleDialog.ShowDialog();
		}
		#region Fenix 2
		/// <summary>
		/// Finds the FenixII user by the employee's login. akceOk decides between loading its
		/// Fenixes and apps, or showing that no such user exists and disabling the add and remove
		/// buttons. The app list and rights panel are cleared first, so nothing from the previous
		/// employee stays on screen.
		/// </summary>
		private void ZobrazitOpravneniUzivateleProAplikaceFenixII(Zamestnanec zamestnanec) {
			_uzivatelFenix2 = new FenixIIUzivatel(zamestnanec.Login);
			lvAplikace.ItemsSource = null;
			dockOpravneni.Children.Clear();
			if(_uzivatelFenix2 != null && _uzivatelFenix2.akceOk) {
				cbF2Fenixy.ItemsSource = null;
				// Fills the Fenix combo and selects its first item; the handler call below then
				// loads the user's apps in that Fenix.
				NaplnitKomboFenixu();
				lblNeniUzivatelF2.Foreground = Brushes.Black;
				lblNeniUzivatelF2.Content = "zaměstnanec je zaveden jako uživatel Fenix .NET";
				btnAplikaceOdebratFenix2.IsEnabled = btnAplikacePridatFenix2.IsEnabled = true;
				CbF2FenixySelectionChanged(null, null);
			}
			if(_uzivatelFenix2 == null || !_uzivatelFenix2.akceOk) {
				cbF2Fenixy.ItemsSource = null;
				lblNeniUzivatelF2.Foreground = Brushes.Blue;
				lblNeniUzivatelF2.Content = "zaměstnanec není zaveden jako uživatel Fenix .NET";
				btnAplikaceOdebratFenix2.IsEnabled = btnAplikacePridatFenix2.IsEnabled = false;
			}
			lblF2Zamestnanec.Content = "Oprávnění zaměstnance " + zamestnanec.CeleJmeno;
		}
		/// <summary>
		/// Resets the reload flag, loads the clicked row into the detail form, refreshes the
		/// FenixII state when that offer is on, and switches to Detail view. e.Handled stops the
		/// double-click from reaching parent handlers.
		/// </summary>
		void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e) {
			_znovuNacistOpravneniFenix2 = false;
			Zamestnanec selectedZamestnanec = (Zamestnanec)dgSeznamZamestnanci.SelectedItem;
			if(selectedZamestnanec == null) {
				return;
			}
			FillEmployeeDetail(selectedZamestnanec);
			if(_zobrazitNabidkuFenixII) {
				lblF2Opravneni.Content = "Oprávnění zaměstnance k aplikaci:";
				ZobrazitOpravneniUzivateleProAplikaceFenixII(selectedZamestnanec);
				if(btnDetailDoFenix2.Visibility == Visibility.Visible) {
					btnDetailDoFenix2.IsEnabled = true;
					lblDetailJeUzivatelF2.Content = "";
				}
				// A positive result from ExistujeLoginUzivateleFenix2 means the login already
				// exists in FenixII, so the takeover button is disabled.
				if(!string.IsNullOrEmpty(_zamestananecDetail.Login) && FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(_zamestananecDetail.Login, false) > 0) {
					btnDetailDoFenix2.IsEnabled = false;
					lblDetailJeUzivatelF2.Content = "zaměstnanec je zaveden jako uživatel ve Fenix .NET";
				}
			}
			_typZobrazeni = enTypZobrazeni.Detail;
			RunViewChange();
			e.Handled = true;
		}
		/// <summary>
		/// Flips access to the double-clicked function, then calls the combo handler directly to
		/// reload the grid from the store.
		/// </summary>
		void OnGridRowDoubleClickOpravneni(object sender, MouseButtonEventArgs e) {
			if(dataGrid1.SelectedItem == null) {
				return;
			}
			KlientFunkceOpravneni funkce = (KlientFunkceOpravneni)dataGrid1.SelectedItem;
			funkce.NastavOpravneni(!funkce.JePovolenPristup);
			CbCastiAgendySelectionChanged(null, null);
		}
		void OnGridRowDoubleClick_OpenRolesList(object sender, MouseButtonEventArgs e) {
			ShowRoleDialog();
		}
		/// <summary>
		/// The wait cursor covers the Fenix list query. A null list leaves ItemsSource as cleared
		/// by the caller, and an empty list selects nothing.
		/// </summary>
		private void NaplnitKomboFenixu() {
			Mouse.OverrideCursor = Cursors.Wait;
			List<Fenix2Fenix> seznamFenixu = Fenix2FenixyData.SeznamFenixu(false);
			if(seznamFenixu != null) {
				cbF2Fenixy.ItemsSource = seznamFenixu;
				if(seznamFenixu.Count > 0) {
					cbF2Fenixy.SelectedIndex = 0;
				}
			}
			Mouse.OverrideCursor = null;
		}
		/// <summary>
		/// The tab layout is applied on Loaded, after the constructor has set the mode.
		/// </summary>
		void UserControlLoaded(object sender, RoutedEventArgs e) {
			RunViewChange();
		}
		void UserControlUnloaded(object sender, RoutedEventArgs e) {
			_typZobrazeni = _defaultZobrazeni;
		}
		void CheckPlatneZaznamyChecked(object sender, RoutedEventArgs e) {
			LoadDataGrid();
		}
		void CheckDetailAisPlatneZaznamyChecked(object sender, RoutedEventArgs e) {
			LoadSubDataGrid();
		}
		/// <summary>
		/// Returns to the list; the list is reloaded only if a credentials change happened.
		/// </summary>
		void BtnZpetClick(object sender, RoutedEventArgs e) {
			_typZobrazeni = enTypZobrazeni.Prehled;
			RunViewChange();
			if(_zmenaHeslaLoginu) {
				LoadDataGrid();
			}
		}
		void BtnRefreshAuditLogClick(object sender, RoutedEventArgs e) {
			LoadAuditLog();
		}
		/// <summary>
		/// Checks for a name change before the form values are copied into the model, because the
		/// check compares the stored name with the text boxes. When the name changed and the
		/// FenixII offer is on, the FenixII user found by the stored login gets the new name before
		/// the IDM record is saved. Any exception shows an error and leaves the view as it is.
		/// </summary>
		void BtnDetailSaveClick(object sender, RoutedEventArgs e) {
			bool jmenoPrijmeniPlatnost = false;
			string hlaskaAutlog = "";
			try {
				// The comparison trims both sides, so a difference only in spaces, such as "Ab "
				// against "Ab", does not count as a change; a null stored name throws and ends in
				// the catch.
				jmenoPrijmeniPlatnost = _zamestananecDetail.Jmeno.Trim() != txtDetailZamestnanceJmeno.Text.Trim() ? true : false;
				if(!jmenoPrijmeniPlatnost) {
					jmenoPrijmeniPlatnost = _zamestananecDetail.Prijmeni.Trim() != txtDetailZamestnancePrijmeni.Text.Trim() ? true : false;
				}
				if(jmenoPrijmeniPlatnost && _zobrazitNabidkuFenixII) {
					var uzivFenix2 = new FenixIIUzivatel(_zamestananecDetail.Login.Trim());
					if(uzivFenix2.akceOk) {
						uzivFenix2.Jmeno = txtDetailZamestnanceJmeno.Text.Trim();
						uzivFenix2.Prijmeni = txtDetailZamestnancePrijmeni.Text.Trim();
						uzivFenix2.Ulozit();
						if(uzivFenix2.akceOk) {
							hlaskaAutlog = Environment.NewLine + Environment.NewLine + "Hodnota pro Jméno a/nebo Příjmení byla uložena u uživatele Fenix .NET (" + uzivFenix2.Prijmeni + " " + uzivFenix2.Jmeno + ").";
						}
					}
				}
				// Every field is taken from the detail form; the dates come from SelectedDate, so
				// an empty picker stores null.
				_zamestananecDetail.OsobniCislo = txtDetailZamestnanceOsobni.Text;
				_zamestananecDetail.ADUzivatel = new ActiveDirectoryUser(txtDetailZamestnanceDomena.Text, txtDetailZamestnanceLoginAD.Text);
				_zamestananecDetail.DuvodDo = txtDetailZamestnanceDuvodDo.Text;
				_zamestananecDetail.DuvodOd = txtDetailZamestnanceDuvodOd.Text;
				_zamestananecDetail.Mail = txtDetailZamestnanceEMail.Text;
				_zamestananecDetail.Jmeno = txtDetailZamestnanceJmeno.Text;
				_zamestananecDetail.Lokalita = txtDetailZamestnanceLokalita.Text;
				_zamestananecDetail.Prijmeni = txtDetailZamestnancePrijmeni.Text;
				_zamestananecDetail.Telefon = txtDetailZamestnanceTelefon.Text;
				_zamestananecDetail.Nastup = dtpDetailZamestnanceNastupDne.SelectedDate;
				_zamestananecDetail.PlatnostDo = dtpDetailZamestnancePlatnostDo.SelectedDate;
				_zamestananecDetail.PlatnostOd = dtpDetailZamestnancePlatnostOd.SelectedDate;
				_zamestananecDetail.Vystup = dtpDetailZamestnanceVystupDne.SelectedDate;
				_zamestananecDetail.DatumNarozeni = dtpDetailZamestnanceDatNarozeni.SelectedDate;
				_zamestananecDetail.JeExterni = chbDetailZamestnanceJeExterni.IsChecked;
				_zamestananecDetail.Login = txtDetailZamestnanceLogin.Text;
				// The password is left as stored: the update does not write it, and the credentials
				// button changes it.
				new TraceLog().TraceAction($"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Saving employee {_zamestananecDetail.IdZamestnanec} {_zamestananecDetail.CeleJmeno}", "ucZamestnanec.Save", enTraceLineType.Info);
				// Save takes the employee by ref and may replace the object held in the field.
				new ZamestnanecData().Save(ref _zamestananecDetail);
				MessageBox.Show("Údaje zaměstnance byly úspěšně uloženy." + hlaskaAutlog, "Změna údajů zaměstnance", MessageBoxButton.OK, MessageBoxImage.Asterisk);
				// After a successful save the control returns to the list and reloads it.
				_typZobrazeni = enTypZobrazeni.Prehled;
				RunViewChange();
				LoadDataGrid();
			} catch(Exception ex) {
				msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
			}
		}
		void BtnPridatClick(object sender, RoutedEventArgs e) {
			_typZobrazeni = enTypZobrazeni.Novy;
			RunViewChange();
		}
		void BtnObnovitClick(object sender, RoutedEventArgs e) {
			LoadDataGrid();
		}
		/// <summary>
		/// Does nothing without a domain login. Otherwise it looks the user up through
		/// ActiveDirectoryServices and copies the name, location, mail, phone and login into the
		/// add form, leaving the personal number and dates as typed.
		/// </summary>
		void BtnImportAdClick(object sender, RoutedEventArgs e) {
			if(string.IsNullOrEmpty(txtPridatZamestnanceLoginAD.Text)) {
				return;
			}
			new TraceLog().TraceAction($"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Importing employee from Active Directory {txtPridatZamestnanceDomena.Text} {txtPridatZamestnanceLoginAD.Text}", "ucZamestnanec.ImportAD", enTraceLineType.Info);
			Zamestnanec zamestnanec = ActiveDirectoryServices.NajdiZamestnance(new ActiveDirectoryUser(txtPridatZamestnanceDomena.Text, txtPridatZamestnanceLoginAD.Text));
			txtPridatZamestnanceJmeno.Text = zamestnanec.Jmeno;
			txtPridatZamestnancePrijmeni.Text = zamestnanec.Prijmeni;
			txtPridatZamestnanceLokalita.Text = zamestnanec.Lokalita;
			txtPridatZamestnanceEMail.Text = zamestnanec.Mail;
			txtPridatZamestnanceTelefon.Text = zamestnanec.Telefon;
			txtPridatZamestnanceLogin.Text = zamestnanec.Login;
		}
		/// <summary>
		/// An empty or blank login takes the trimmed domain login, and the chosen value is written
		/// back into the text box. For example, login "  " with domain login " abc " becomes "abc".
		/// </summary>
		void BtnPridatNovyClick(object sender, RoutedEventArgs e) {
			txtPridatZamestnanceLogin.Text=(string.IsNullOrEmpty(txtPridatZamestnanceLogin.Text.Trim()))? txtPridatZamestnanceLoginAD.Text.Trim(): txtPridatZamestnanceLogin.Text.Trim();
			Crypto crypto = new Crypto();
			Zamestnanec zamestnanec=new Zamestnanec {
				OsobniCislo = txtPridatOsobni.Text,
				ADUzivatel =new ActiveDirectoryUser( txtPridatZamestnanceDomena.Text, txtPridatZamestnanceLoginAD.Text),
				DuvodDo= txtPridatZamestnanceDuvodDo.Text,
				DuvodOd=txtPridatZamestnanceDuvodOd.Text,
				Mail = txtPridatZamestnanceEMail.Text,
				Jmeno = txtPridatZamestnanceJmeno.Text,
				Login = txtPridatZamestnanceLogin.Text,
				Lokalita = txtPridatZamestnanceLokalita.Text,
				Prijmeni = txtPridatZamestnancePrijmeni.Text,
				Telefon = txtPridatZamestnanceTelefon.Text,
				Nastup = dtpPridatZamestnanceNastupDne.SelectedDate,
				PlatnostDo = dtpPridatZamestnancePlatnostDo.SelectedDate,
				PlatnostOd = dtpPridatZamestnancePlatnostOd.SelectedDate,
				Vystup = dtpPridatZamestnanceVystupDne.SelectedDate,
				DatumNarozeni = dtpPridatZamestnanceDatNarozeni.SelectedDate,
				JeExterni = chbPridatZamestnanceJeExterni.IsChecked,
				Heslo = crypto.Crypt(txtPridatZamestnanceHeslo.Text)
			};

			new TraceLog().TraceAction($"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Inserting employee {zamestnanec.CeleJmeno}", "ucZamestnanec.ImportAD", enTraceLineType.Info);
			new ZamestnanecData().Save(ref zamestnanec);
			// The form is cleared only after Save returns; an exception from Save leaves the
			// entered data in place.
			ClearTextEmployeeDetail();
			_typZobrazeni = enTypZobrazeni.Prehled;
			RunViewChange();
			LoadDataGrid();
		}
		void BtnDetailAisRefreshClick(object sender, RoutedEventArgs e) {
			LoadSubDataGrid();
		}

		void BtnAdSyncClick(object sender, RoutedEventArgs e) {
			var frm = new frmActiveDirectorySync();
			frm.ShowDialog();
		}

		/// <summary>
		/// With the FenixII offer on and the login changed, the change stops if the new login
		/// already exists in FenixII. Otherwise the FenixII user found by the old login gets the
		/// new login, but only when both login and password are filled. After that, the IDM
		/// credentials are changed with the same rule.
		/// </summary>
		void BtnZmenitHesloClick(object sender, RoutedEventArgs e) {
			_zmenaHeslaLoginu = false;
			string hlaskaAutlog = "";
			if(_zobrazitNabidkuFenixII) {
				if(_zamestananecDetail.Login.Trim() != txtDetailZamestnanceLogin.Text.Trim()) {
					FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtDetailZamestnanceLogin.Text.Trim(), false);
					// A positive count means the new login is taken in FenixII, so nothing is
					// changed in either store.
					if(FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(txtDetailZamestnanceLogin.Text.Trim(), false) > 0) {
						MessageBox.Show("Ve Fenix .NET existuje uživatel se stejnou hodnotou Login.\r\n\r\nZměnu údajů nelze provést.", "Změna loginu a hesla", MessageBoxButton.OK, MessageBoxImage.Error);
						return;
					}
				}
				// najit uzivatele
				var uzivFenix2 = new FenixIIUzivatel(_zamestananecDetail.Login.Trim());
				if(uzivFenix2.akceOk && !string.IsNullOrEmpty(txtDetailHeslo.Password) && !string.IsNullOrEmpty(txtDetailZamestnanceLogin.Text)) {
					uzivFenix2.Login = txtDetailZamestnanceLogin.Text.Trim();
					uzivFenix2.Ulozit();
					if(uzivFenix2.akceOk) {
						hlaskaAutlog = Environment.NewLine + Environment.NewLine + "Hodnota pro Login byla změněna u uživatele Fenix .NET (" + uzivFenix2.Prijmeni + " " + uzivFenix2.Jmeno + ").";
					}
				}
			}
			try {
				// The two conditions are opposites: with a login or password missing only the
				// notice is shown, otherwise ZmenitUdaje runs and sets the flag that lets
				// BtnZpetClick reload the list.
				if(string.IsNullOrEmpty(txtDetailHeslo.Password) || string.IsNullOrEmpty(txtDetailZamestnanceLogin.Text)) {
					MessageBox.Show("Nebyl zadán login nebo heslo, přihlašovací údaje nebyly změněny.", "Změna loginu a hesla", MessageBoxButton.OK, MessageBoxImage.Asterisk);
					_zmenaHeslaLoginu = false;
				}
				if(!string.IsNullOrEmpty(txtDetailHeslo.Password) && !string.IsNullOrEmpty(txtDetailZamestnanceLogin.Text)) {
					_zamestananecDetail.ZmenitUdaje(txtDetailZamestnanceLogin.Text, txtDetailHeslo.Password);
					MessageBox.Show("Přihlašovací údaje byly úspěšně změněny." + hlaskaAutlog, "Změna loginu a hesla", MessageBoxButton.OK, MessageBoxImage.Asterisk);
					_zmenaHeslaLoginu = true;
				}
			} catch(Exception ex) {
				msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
			}
		}
		/// <summary>
		/// Asks for confirmation with No as the default, then disables the IDM record. With the
		/// FenixII offer on, it also disables the FenixII user found by the login, adds that
		/// outcome to the message, and returns to the list.
		/// </summary>
		void BtnZneplatnitClick(object sender, RoutedEventArgs e) {
			string dotaz = "Zneplatnit zaměstnance ?" + Environment.NewLine + Environment.NewLine;
			string hlaskaAutlog = string.Empty;
			if(_zobrazitNabidkuFenixII) {
				dotaz += "(pokud je zaměstatnec zaveden jako uživatel ve Fenix .NET, bude také zneplatněn)";
			}
			var msgRes = MessageBox.Show(dotaz, "Zneplatnění zaměstnance", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No);
			if(msgRes == MessageBoxResult.No) {
				return;
			}
			new TraceLog().TraceAction($"EmployeeID = {Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec}, Disabling employee {_zamestananecDetail.IdZamestnanec} {_zamestananecDetail.CeleJmeno}", "ucZamestnanec.Disable", enTraceLineType.Info);
			new ZamestnanecData().Disable(ref _zamestananecDetail);
			if(_zobrazitNabidkuFenixII) {
				var uzivFenix2 = new FenixIIUzivatel(_zamestananecDetail.Login.Trim());
				if(uzivFenix2.akceOk) {
					uzivFenix2.Zneplatnit(uzivFenix2.IdUzivatel);
					if(uzivFenix2.akceOk) {
						hlaskaAutlog = Environment.NewLine + Environment.NewLine + "Ve Fenix .NET byl zneplatněn uživatel " + uzivFenix2.Prijmeni + " " + uzivFenix2.Jmeno + ".";
					}
				}
			}
			MessageBox.Show("Zaměstnanec byl zneplatněn." + hlaskaAutlog, "Zneplatnění zaměstnance", MessageBoxButton.OK, MessageBoxImage.Asterisk);
			_typZobrazeni = enTypZobrazeni.Prehled;
			RunViewChange();
		}
		/// <summary>
		/// The selected index plus one is the agenda part id passed to DejSeznamFunkci; for
		/// example, the third item requests part 3.
		/// </summary>
		void CbCastiAgendySelectionChanged(object sender, SelectionChangedEventArgs e) {
			if(cbCastiAgendy.SelectedIndex < 0) {
				return;
			}
			int castAgendy = Convert.ToInt32(cbCastiAgendy.SelectedIndex) + 1;
			dataGrid1.ItemsSource = Seznamy.DejSeznamFunkci(castAgendy, _zamestananecDetail.IdZamestnanec);
		}
		#endregion

		/// <summary>
		/// Reloads only the agenda access grid of the opened employee.
		/// </summary>
		private void BtnDetailAgendaAccessRefreshClick(object sender, RoutedEventArgs e) {
			dgPristupyAgenda.ItemsSource = _zamestananecDetail.GetEmployeeAccessesToAgendas();
		}

		/// <summary>
		/// The dialog is modal, so the grid reloads after it closes and shows any access it added.
		/// </summary>
		private void btnAgendaAccessNew_Click(object sender, RoutedEventArgs e) {
			var frm = new frmUserAgendaAccess(_zamestananecDetail);
			frm.ShowDialog();
			dgPristupyAgenda.ItemsSource = _zamestananecDetail.GetEmployeeAccessesToAgendas();
		}

		/// <summary>
		/// For each selected agenda access, the employee is asked for confirmation only when it has
		/// roles. Its roles are deleted first, then the access itself. The grid is reloaded after
		/// the loop, so SelectedItems does not change while it is being walked.
		/// </summary>
		private void mnuSmazat_Click(object sender, RoutedEventArgs e) {
			if(dgPristupyAgenda.SelectedItems.Count > 0) {
				AgendaUzivatelData agendauziv = new AgendaUzivatelData();
				UzivatelRoleData roledata = new UzivatelRoleData();
				for(int i = 0; i < dgPristupyAgenda.SelectedItems.Count; i++) {
					AgendaUzivatel agenda = (AgendaUzivatel)dgPristupyAgenda.SelectedItems[i];
					bool rolesAreOK = true;
					if(roledata.GetUserRolesforAgenda(agenda.IdAgendaUzivatel, true).Count > 0) {
						rolesAreOK = MessageBox.Show(string.Format("Agenda {0} má přiřazené činnostní role. Chcete opravdu smazat?", agenda.Agenda.Kod), "Mazání záznamu", MessageBoxButton.YesNo, MessageBoxImage.Question) != MessageBoxResult.No;
					}
					if(rolesAreOK) {
						roledata.Delete(agenda.IdAgendaUzivatel);
						agendauziv.Delete(ref agenda);
					}
				}
				LoadSubDataGrid();
			}
		}

		/// <summary>
		/// The modal sync dialog closes before the list reloads, so imported employees appear.
		/// </summary>
		private void btnFxSync_Click(object sender, RoutedEventArgs e) {
			var frm = new frmFenixSync();
			frm.ShowDialog();
			LoadDataGrid();
		}
		void MenuRole_Click(object sender, RoutedEventArgs e) {
			ShowRoleDialog();
		}
		#region Fenix 2
		/// <summary>
		/// Does nothing for user id 0. Otherwise it loads the user's apps in the given Fenix,
		/// records their type codes for the app picker, and shows the rights of the first app. For
		/// example, 3 apps give a type array of length 4 whose last item is 0.
		/// </summary>
		private void refreshSeznamAplikaciUzivatele(int idFenix, int idUzivatel) {
			if(idUzivatel != 0) {
				// zobrat seznam aplikaci daného uživatele
				List<Fenix2Aplikace> seznamAplikaci = Fenix2AplikaceData.SeznamAplikaciUzivatele(idFenix, _uzivatelFenix2.IdUzivatel);
				seznamTypyAplikaciUzivateleF2 = new int[0];
				Array.Resize(ref seznamTypyAplikaciUzivateleF2, seznamAplikaci.Count + 1);
				int cislo = 0;
				lblF2Opravneni.Content = "Oprávnění zaměstnance k aplikaci:";
				foreach(Fenix2Aplikace poloz in seznamAplikaci) {
					seznamTypyAplikaciUzivateleF2[cislo] = poloz.Typ;
					cislo += 1;
				}
				lvAplikace.ItemsSource = seznamAplikaci;
				dockOpravneni.Children.Clear();
				if(seznamAplikaci.Count > 0) {
					lvAplikace.SelectedIndex = 0;
					Fenix2Aplikace selectedAplikace = (Fenix2Aplikace)lvAplikace.SelectedItem;
					if(selectedAplikace != null) {
						ZobrazitOpravneniAplikace(selectedAplikace);
					}
				}
			}
		}
		/// <summary>
		/// Needs a loaded FenixII user and a filled combo. It stores the selected Fenix in the
		/// shared _detailFenix2 before loading the apps, and restores the cursor afterwards.
		/// </summary>
		void CbF2FenixySelectionChanged(object sender, SelectionChangedEventArgs e) {
			Mouse.OverrideCursor = Cursors.Wait;
			if(_uzivatelFenix2 != null && cbF2Fenixy.Items.Count > 0) {
				_detailFenix2 = (Fenix2Fenix)cbF2Fenixy.SelectedItem;
				if(_detailFenix2 != null) {
					refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelFenix2.IdUzivatel);
				}
			}
			Mouse.OverrideCursor = null;
		}
		/// <summary>
		/// Checks again that the employee's login exists in FenixII and uses the returned value as
		/// the subject id. A result of 0 returns without showing rights. Otherwise the rights panel
		/// is replaced with a ucFenix2Opravneni for this app and the selected Fenix.
		/// </summary>
		private void ZobrazitOpravneniAplikace(Fenix2Aplikace aplikace) {
			if(aplikace == null) {
				return;
			}
			Cursor = Cursors.Wait;
			if(_zamestananecDetail != null) {
				//kontrola existence uzivatele pro Fenix 2
				int existujeLoginPouzivatelaF2 = FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(_zamestananecDetail.Login, false);
				if(existujeLoginPouzivatelaF2 == 0) {
					Label lblNivyLoginFenix2 = new Label();
					lblNivyLoginFenix2.Content = "Zaměstnanec není přiřazen k aplikaci " + aplikace.Nazev + ".";
					Cursor = Cursors.Arrow;
					return;
				}
				Fenix2SubjektAplikace subjektAplikace = new Fenix2SubjektAplikace();
				subjektAplikace.Id = existujeLoginPouzivatelaF2;
				subjektAplikace.IdAplikace = aplikace.IdAplikace;
				subjektAplikace.IdFenix = aplikace.IdFenix;
				lblF2Opravneni.Content = "Oprávnění zaměstnance k aplikaci " + aplikace.Nazev + ":";
				dockOpravneni.Children.Clear();
				dockOpravneni.Children.Add(new ucFenix2Opravneni(aplikace, _detailFenix2, subjektAplikace, true, false));
			}
			Cursor = Cursors.Arrow;
		}
		/// <summary>
		/// The sender must be a ListViewItem; any other sender returns before the event is marked
		/// handled.
		/// </summary>
		void lvAplikace_MouseUp(object sender, MouseButtonEventArgs e) {
			ListViewItem lvItem = sender as ListViewItem;
			if(lvItem == null) {
				return;
			}
			Fenix2Aplikace aplikace = (Fenix2Aplikace)lvAplikace.SelectedItem;
			if(aplikace != null) {
				ZobrazitOpravneniAplikace(aplikace);
			}
			e.Handled = true;
		}
		/// <summary>
		/// Asks for confirmation, then works out the login to send to FenixII. An empty login with
		/// a domain login present can, after a second confirmation, be replaced by the domain login
		/// in both the form and the IDM record. With both empty the takeover stops, and it also
		/// stops when reading the stored password throws.
		/// </summary>
		void btnDetailDoFenix2_Click(object sender, RoutedEventArgs e) {
			//zapis Fenix2Uzivatel
			string _pouzitLoginAD = "";
			if(MessageBox.Show(string.Format("Chcete převzít zaměstnance  {0} jako uživatele do Fenix .NET?", _zamestananecDetail.CeleJmeno), "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.No) {
				return;
			}
			if(string.IsNullOrEmpty(txtDetailZamestnanceLogin.Text.Trim()) && !string.IsNullOrEmpty(txtDetailZamestnanceLoginAD.Text.Trim())) {
				if(MessageBox.Show("Zaměstnanec nemá vyplněnou hodnotu pro Login." + _odrad + "Chcete nastavit jeho Login na hodnotu AD Login a převzít zaměstnance do Fenix .NET?", "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.No) {
					return;
				}
				txtDetailZamestnanceLogin.Text = _zamestananecDetail.ADUzivatel.Login.Trim();
				_zamestananecDetail.ZmenitLogin(_zamestananecDetail.ADUzivatel.Login.Trim());
				_pouzitLoginAD = txtDetailZamestnanceLoginAD.Text.Trim();
			}
			if(string.IsNullOrEmpty(txtDetailZamestnanceLogin.Text.Trim()) && string.IsNullOrEmpty(txtDetailZamestnanceLoginAD.Text.Trim())) {
				MessageBox.Show("Zaměstnanec nemá vyplněnou hodnotu pro Login a ani pro Login AD. Zaměstnance nelze převzít do Fenix .NET.", "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.OK, MessageBoxImage.Asterisk);
				return;
			}
			try {
				// Reading Heslo only tests that the getter works; a thrown exception ends the
				// takeover with a message to change the password.
				string test = _zamestananecDetail.Heslo;
			} catch(Exception) {
				MessageBox.Show("Heslo zaměstnance má chybnou hodnotu !" + _odrad + "Změňte u zaměstance přihlašovací údaje (heslo).", "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.OK, MessageBoxImage.Stop);
				return;
			}
			// The login is the domain login when that fallback was chosen, otherwise the trimmed
			// login; the password is the employee's stored Heslo.
			FenixIIUzivatel lUzivatel = new FenixIIUzivatel {
				AdAutentizace = false,
				Domena = txtDetailZamestnanceDomena.Text.Trim(),
				Jmeno = txtDetailZamestnanceJmeno.Text.Trim(),
				Prijmeni = txtDetailZamestnancePrijmeni.Text.Trim(),
				Login = _pouzitLoginAD == "" ? txtDetailZamestnanceLogin.Text.Trim() : _pouzitLoginAD,
				Heslo = _zamestananecDetail.Heslo,
				Poznamka = ""
			};

			// IDM credentials go to Fenix .NET only when a domain is set. Without a domain they
			// are left empty. The typed password is stored as typed, as the Fenix .NET user
			// detail stores it.
			if(string.IsNullOrEmpty(txtDetailZamestnanceDomena.Text.Trim())) {
				lUzivatel.IdmLogin = string.Empty;
				lUzivatel.IdmHeslo = string.Empty;
			} else {
				lUzivatel.IdmLogin = txtDetailZamestnanceLoginAD.Text.Trim();
				lUzivatel.IdmHeslo = txtDetailHeslo.Password.Trim();
			}
			lUzivatel.Autologon = false;
			lUzivatel.Disabled = false;
			int result = 0;
			string vyjimka = "";
			string odrad = Environment.NewLine + Environment.NewLine;
			try {
				// A result greater than 0 counts as success; on an exception the inner exception's
				// message is shown in the failure box.
				result = lUzivatel.UlozitNovyZaznam(0);
			} catch(Exception ex) {
				vyjimka = ex.InnerException.Message;
			}
			if(result > 0) {
				MessageBox.Show("Zaměstnanec byl uložen jako nový uživatel ve Fenix .NET.", "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.OK, MessageBoxImage.Asterisk);
				btnDetailDoFenix2.IsEnabled = false;
				lblDetailJeUzivatelF2.Content = "Zaměstnanec je zaveden jako uživatel ve Fenix .NET";
			} else {
				MessageBox.Show("Zaměstnance nelze uložit jako nového uživatele ve Fenix .NET." + odrad + vyjimka, "Převzetí zaměstnance do Fenix .NET", MessageBoxButton.OK, MessageBoxImage.Stop);
				return;
			}
			// Set only on success, so the next click on the FenixII tab reloads the rights for the
			// new user.
			_znovuNacistOpravneniFenix2 = true;
		}
		/// <summary>
		/// Opens the app picker for the selected Fenix, excluding nothing itself but passing the
		/// user's current type codes; the picker reports its choice through the subscribed handler.
		/// </summary>
		void btnAplikacePridatFenix2_Click(object sender, RoutedEventArgs e) {
			frmFenix2Seznam frmFenixSeznamUziv18 = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2AplikaceUzivateleF2, _detailFenix2.IdFenix, seznamTypyAplikaciUzivateleF2);
			frmFenixSeznamUziv18.UdalostDataVybranaOpravneniF2 += frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail;
			frmFenixSeznamUziv18.ShowDialog();
		}
		/// <summary>
		/// Adds the user to each app picked, with the admin flag chosen in the picker, and then
		/// reloads the app list.
		/// </summary>
		void frmFenix2AplikaceUzivatele_UdalostDataVybranaProDetail(object returnObject, bool jeAdministrator) {
			List<Fenix2Aplikace> seznamVybranychAplikaci = new List<Fenix2Aplikace>();
			seznamVybranychAplikaci = (List<Fenix2Aplikace>)returnObject;
			foreach(Fenix2Aplikace polozka in seznamVybranychAplikaci) {
				var aplikaceUzivatele = new Fenix2SubjektAplikace {
					Id = _uzivatelFenix2.IdUzivatel,
					IdAplikace = polozka.IdAplikace,
					NazevAplikace = polozka.Nazev,
					JeAdmin = jeAdministrator
				};
				aplikaceUzivatele.SubjektPridatKAplikaci();
			}
			for(int i = 0; i < seznamVybranychAplikaci.Count; i++) {
				if(seznamVybranychAplikaci.Count > 0) {
					refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelFenix2.IdUzivatel);
				}
			}
		}
		/// <summary>
		/// After a confirmation with No as the default, removes the user from each selected app and
		/// reloads the list once at the end.
		/// </summary>
		void btnAplikaceOdebratFenix2_Click(object sender, RoutedEventArgs e) {
			if(lvAplikace.SelectedItems.Count > 0) {
				string aplikaceTxt = lvAplikace.SelectedItems.Count > 1 ? "označeným aplikacím ?" : "označené aplikaci ?";
				if(MessageBox.Show("Odebrat zaměstnanci přístup k " + aplikaceTxt, "Odebrání zaměstnance z aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes) {
					for(int i = 0; i < lvAplikace.SelectedItems.Count; i++) {
						var aplikace = (Fenix2Aplikace)lvAplikace.SelectedItems[i];
						var aplikaceUzivatele = new Fenix2SubjektAplikace {
							IdAplikace = aplikace.IdAplikace,
							Id = _uzivatelFenix2.IdUzivatel
						};
						aplikaceUzivatele.SubjektOdebratZAplikace();
					}
					refreshSeznamAplikaciUzivatele(_detailFenix2.IdFenix, _uzivatelFenix2.IdUzivatel);
				}
			}
		}
		#endregion
		/// <summary>
		/// The selected item is cast to TabItem and compared by name; only the FenixI rights tab
		/// triggers the lookup.
		/// </summary>
		private void tcZamestnanec_SelectionChanged(object sender, SelectionChangedEventArgs e) {
			if(((TabItem)((TabControl)sender).SelectedItem).Name.CompareTo("tabOpravneniFenixI") == 0) {
				FenixIOpravneni();
			}
		}
		/// <summary>
		/// Uses the employee selected in the list, not the detail field. The domain login is
		/// preferred and the login is used when it is empty. A FenixI user with Id 0 counts as
		/// missing; otherwise the rights dialog opens modally.
		/// </summary>
		private void FenixIOpravneni() {
			if(dgSeznamZamestnanci.SelectedItem != null) {
				Zamestnanec zame = (Zamestnanec)dgSeznamZamestnanci.SelectedItem;
				var cisloFenix = zame.ADUzivatel.Login.Length != 0 ? zame.ADUzivatel.Login : zame.Login;
				Fenix1Uzivatel f1Uziv = new Fenix1Uzivatel();
				f1Uziv.AddToFilter("login_uziv", cisloFenix);
				f1Uziv.Select();
				lblOpravneniFenixI.Content = "Oprávnění zaměstnance: " + ((Zamestnanec)dgSeznamZamestnanci.SelectedItem).CeleJmeno;
				if(f1Uziv.Id != 0) {
					frmFenix1SpravaAplUziv pFrm = new frmFenix1SpravaAplUziv(f1Uziv.Id);
					lblOpravneniFenixI_B.Content = "";
					pFrm.ShowDialog();
				} else {
					lblOpravneniFenixI_B.Content = "Zaměstnanec není zaveden jako uživatel ve Fenix I";
				}
			}
		}
		/// <summary>
		/// Reloads the FenixII rights only when the tab is selected and a takeover has just created
		/// the user; the employee comes from the list selection.
		/// </summary>
		private void tabOpravneniFenixII_MouseUp(object sender, MouseButtonEventArgs e) {
			if(tabOpravneniFenixII != null && tabOpravneniFenixII.IsSelected && _znovuNacistOpravneniFenix2) {
				btnAplikacePridatFenix2.IsEnabled = btnAplikaceOdebratFenix2.IsEnabled = true;
				Zamestnanec zamestnanec = (Zamestnanec)dgSeznamZamestnanci.SelectedItem;
				if(zamestnanec == null) {
					return;
				}
				ZobrazitOpravneniUzivateleProAplikaceFenixII(zamestnanec);
			}
			e.Handled = true;
		}
		
		/// <summary>
		/// Creates a FenixI user only when none matches. Here the login is preferred and the domain
		/// login is used when the login is empty. The password saved for the new user is the stored
		/// Heslo, or the typed password when the stored one is empty.
		/// </summary>
		private void butPrevzidFI_Click(object sender, RoutedEventArgs e) {
			if(txtDetailZamestnanceLogin.Text.Length != 0 || txtDetailZamestnanceLoginAD.Text.Length != 0) {
				Fenix1Uzivatel f1Uziv = new Fenix1Uzivatel();
				string cisloFenix = txtDetailZamestnanceLogin.Text.Length == 0 ? txtDetailZamestnanceLoginAD.Text : txtDetailZamestnanceLogin.Text;
				f1Uziv.AddToFilter("login_uziv", cisloFenix);
				f1Uziv.Select();
				if(f1Uziv.Id == 0) {
					f1Uziv.Login = cisloFenix;
					f1Uziv.Save();
					if(txtDetailHeslo.Password.Length != 0 || _zamestananecDetail.Heslo.Length != 0) {
						string heslo = _zamestananecDetail.Heslo.Length == 0 ? txtDetailHeslo.Password : _zamestananecDetail.Heslo;
						Crypto.SavePwd(cisloFenix, heslo);
					}
				}
			}
		}

		/// <summary>
		/// Collects the login of each listed employee, with null logins as empty strings, and opens
		/// the FenixII user picker; the users it returns are imported by
		/// frmFenix2Uzivatele_UdalostDataVybranaProDetail.
		/// </summary>
		private void btnFenix2Sync_Click(object sender, RoutedEventArgs e) {
			IEnumerable seznam = dgSeznamZamestnanci.ItemsSource;
			// The buffer size follows the grid's Items.Count while the loop walks ItemsSource, so
			// both must hold the same rows.
			Array.Resize(ref seznamLoginu, dgSeznamZamestnanci.Items.Count);
			int cislo = 0;
			foreach(Zamestnanec poloz in seznam) {
				seznamLoginu[cislo] = string.IsNullOrEmpty(poloz.Login) ? "" : poloz.Login;
				cislo++;
			}
			frmFenix2Seznam frmFenixSeznamUziv4 = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2UzivateleLoginy, seznamLoginu);
			frmFenixSeznamUziv4.UdalostDataVybrana += frmFenix2Uzivatele_UdalostDataVybranaProDetail;
			frmFenixSeznamUziv4.ShowDialog();
		}
		/// <summary>
		/// Builds an IDM employee from a FenixII user, valid from the server's current date, with
		/// PlatnostDo set to Defaults.DefaultDatetime and the password encrypted by Crypto.Crypt.
		/// Returns true when the save succeeds; a failed save is rethrown as
		/// Core.Exceptions.DataException, so callers get an exception instead of false.
		/// </summary>
		private bool UlozitUzivateleFenix2JakoZamestnanceDoIDM(FenixIIUzivatel uzivatel) {
			bool vysledek = true;
			DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
			Crypto crypto = new Crypto();
			Zamestnanec noveZamestnanec = new Zamestnanec {
				ADUzivatel = new ActiveDirectoryUser(uzivatel.Domena, uzivatel.Login),
				Jmeno = uzivatel.Jmeno,
				Login = uzivatel.Login,
				Prijmeni = uzivatel.Prijmeni,
				PlatnostOd = conn.getServerDate(),
				PlatnostDo = Defaults.DefaultDatetime,
				Heslo = crypto.Crypt(uzivatel.Heslo),
				DuvodOd = "uživatel Fenix .NET",
				DuvodDo = string.Empty,
				DatumNarozeni = new DateTime(2000, 12, 31)
			};
			ZamestnanecData zamestnanecData = new ZamestnanecData();

			try {
				zamestnanecData.Save(ref noveZamestnanec);
			} catch(Exception ex) {
				vysledek = false;
				throw new Core.Exceptions.DataException("Chyba při uložení importu uživatele Fenix .NET jako zaměstnance", ex);
			}
			return vysledek;
		}

		/// <summary>
		/// Imports the picked FenixII users one at a time and reloads the list once after the last
		/// one.
		/// </summary>
		private void frmFenix2Uzivatele_UdalostDataVybranaProDetail(object returnObject) {
			List<FenixIIUzivatel> seznamVybranychUzivatelu = new List<FenixIIUzivatel>();
			seznamVybranychUzivatelu = (List<FenixIIUzivatel>)returnObject;
			for(int i = 0; i < seznamVybranychUzivatelu.Count; i++) {
				FenixIIUzivatel uziv = seznamVybranychUzivatelu[i];
				// When one user fails to save, the error is shown and the loop continues with the
				// next user.
				try {
					UlozitUzivateleFenix2JakoZamestnanceDoIDM(uziv);
				} catch(Exception ex) {
					msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
				}
			}
			LoadDataGrid();
		}
		
		private void tabOpravneniFenixII_LostFocus(object sender, RoutedEventArgs e) {

		}
	}
}
