/*
 * Edits one Fenix1Uzivatel record in a WindowBase form: the base FillForm, RefreshForm and
 * SaveForm methods move values between gridGeneral and the record, and a WindowToolBar handles
 * navigation. Save checks the e-mail text with a regular expression and turns the record's e-mail
 * saving on with SetUlozEmail for the duration of the save. The password panel stores a new
 * password through Crypto.SavePwd once CheckPassword passes. IsEnabledBtnSave controls that panel:
 * it stays hidden while the temporary-password setting is on, and otherwise it follows PkSet. In
 * external-IDM mode, login, description, type and password inputs are all disabled.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Data;
using System;
using System.Text.RegularExpressions;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client
{
    public partial class frmFenix1Uzivatel : WindowBase
    {
        WindowToolBar _windowToolBar;
        Fenix1Uzivatel _fuzivatel;
        ClassDatabaseIO _dbObject;
        /// <summary>
        /// Overwritten by both constructors; when true, lblSau is shown and the password button and
        /// fields are hidden or disabled.
        /// </summary>
        private bool _useTempPwdSetting = true;

        private bool _externiIdm;

        public frmFenix1Uzivatel(ClassDatabaseIO dbObject, DataGrid dgList, bool externiIdm, bool UseTempPwdSetting)
            : base(dbObject, dgList)
        {
            InitializeComponent();

            // The cast requires the passed object to be a Fenix1Uzivatel; any other
            // ClassDatabaseIO throws InvalidCastException here.
            _fuzivatel = (Fenix1Uzivatel)dbObject;
            _dbObject = dbObject;
            _externiIdm = externiIdm;
            _useTempPwdSetting = UseTempPwdSetting;
            lblSau.Visibility = Visibility.Hidden;

            if (_externiIdm)
            {
                // The third argument is true only for a record with no ParentDbObject; the two
                // extra false flags are used only in external-IDM mode.
                _windowToolBar = new WindowToolBar(this, grid, _fuzivatel.ParentDbObject == null, false, false);
                butSave.Visibility = Visibility.Hidden;
                butSave.IsEnabled = false;

                // butSave.IsEnabled was set to false just above, so each of these inputs becomes
                // read-only.
                txtLogin.IsEnabled = butSave.IsEnabled;
                txtPopis.IsEnabled = butSave.IsEnabled;
                cboUsrType.IsEnabled = butSave.IsEnabled;
                txtPwd.IsEnabled = butSave.IsEnabled;
                txtPwdConf.IsEnabled = butSave.IsEnabled;
            }
            else
            {
                _windowToolBar = new WindowToolBar(this, grid, _fuzivatel.ParentDbObject == null);
                if (_useTempPwdSetting)
                {
                    lblSau.Visibility = Visibility.Visible;
                }
                else
                {
                    lblSau.Visibility = Visibility.Hidden;
                }
                IsEnabledBtnSave();
            }
            Fill();
        }

        /// <summary>
        /// Same as the non-external branch of the other constructor; _externiIdm keeps its default
        /// false.
        /// </summary>
        public frmFenix1Uzivatel(ClassDatabaseIO dbObject, DataGrid dgList, bool UseTempPwdSetting)
            : base(dbObject, dgList)
        {
            InitializeComponent();

            _fuzivatel = (Fenix1Uzivatel)dbObject;
            _dbObject = dbObject;
            _useTempPwdSetting = UseTempPwdSetting;
            _windowToolBar = new WindowToolBar(this, grid, _fuzivatel.ParentDbObject == null);
            if (_useTempPwdSetting)
            {
                lblSau.Visibility = Visibility.Visible;
            }
            else
            {
                lblSau.Visibility = Visibility.Hidden;
            }
            IsEnabledBtnSave();
            Fill();
        }

        public override void Save()
        {
            bool _isEmailValid = true;

            // An empty e-mail skips validation and is accepted.
            if (!string.IsNullOrEmpty(txtEmail.Text))
                _isEmailValid = VerifyEmailAddress(txtEmail.Text);

            if (!_isEmailValid)
            {
                MessageBox.Show("Hodnota e-mailu není korektní.", "Kontrola mailu");
                txtEmail.Focus();
                return;
            }

            // E-mail saving is switched on only around SaveForm and switched back off after a
            // successful save.
            _fuzivatel.SetUlozEmail(true);
            if (SaveForm(gridGeneral, _fuzivatel))
            {
                _windowToolBar.EnableNavigation(true);
                // Reloads from _dbObject, which is only set in the constructors, so a record made
                // by NewRecord is replaced by the original object after saving.
                _fuzivatel = (Fenix1Uzivatel)_dbObject;
                _fuzivatel.SetUlozEmail(false);
                IsEnabledBtnSave();
            }
        }

        private void IsEnabledBtnSave()
        {
            // With the temporary-password setting on, the password button is hidden regardless of
            // the record.
            if (_useTempPwdSetting)
            {
                butSave.Visibility = Visibility.Hidden;
                butSave.IsEnabled = false;

            }
            else
            {
                // For a record from NewRecord this depends on PkSet of that new Fenix1Uzivatel,
                // which also drives the two password boxes below.
                butSave.IsEnabled = _fuzivatel.PkSet;
            }

            txtPwd.IsEnabled = butSave.IsEnabled;
            txtPwdConf.IsEnabled = butSave.IsEnabled;
        }

        public override void Fill()
        {
            FillForm(gridGeneral, _fuzivatel);
        }

        public override void Refresh()
        {
            RefreshForm(gridGeneral, _fuzivatel);
        }

        public override void NewRecord()
        {
            // The new record takes the original object as its parent, and navigation stays off
            // until Save succeeds and re-enables it.
            _fuzivatel = new Fenix1Uzivatel();
            IsEnabledBtnSave();
            _fuzivatel.ParentDbObject = _dbObject;
            _windowToolBar.EnableNavigation(false);

            FillForm(gridGeneral, _fuzivatel);
        }

        private void butSave_Click(object sender, RoutedEventArgs e)
        {
            string strOpak = CheckPassword();

            if (strOpak.Length == 0)
            {
                // Login and password are trimmed before storing, and the boxes are cleared only
                // when SavePwd reports success, so a failed call leaves the entry in place.
                if (Crypto.SavePwd(txtLogin.Text.Trim(), txtPwd.Password.Trim()))
                {
                    txtPwd.Password = string.Empty;
                    txtPwdConf.Password = string.Empty;
                }

            }
            else
            {
                MessageBox.Show(strOpak, "Kontrola hesla");
            }
        }

        private string CheckPassword()
        {
            // The mismatch check runs first, so "abc" typed once and "abcd" typed once reports the
            // mismatch, not the length; "abcd" in both boxes passes.
            if (string.Compare(txtPwd.Password, txtPwdConf.Password) != 0)
            {
                return "Nové heslo nesouhlasí s potvrzeným.";
            }
            if (txtPwd.Password.Length < 4)
            {
                return "Heslo musí mít minimálně 4 znaky.";
            }
            return string.Empty;
        }

        private bool VerifyEmailAddress(string emailAddress)
        {
            string pattern = @"^[a-zA-Z0-9_.+-]+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$";

            Match isMatch = Regex.Match(emailAddress, pattern, RegexOptions.IgnoreCase);

            return isMatch.Success;
        }
    }
}
