/*
 * Edits one organization address in a small fixed-size window. The constructor copies a given
 * address into text boxes. The save and close buttons copy the trimmed box contents into the
 * object held in _adresaOrg and then hide the form. AdresaOrg exposes that object. Because the
 * form is only hidden, not closed or disposed, the object stays reachable afterwards.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.IDM.ConfigEditorUtil
{
    public partial class frmRorOrgAdresa : Form
    {
        private WebSluzbaRor.GetOrganizationsResponseOrganizationAddress _adresaOrg = new WebSluzbaRor.GetOrganizationsResponseOrganizationAddress();
        public WebSluzbaRor.GetOrganizationsResponseOrganizationAddress AdresaOrg
        {
            get { return _adresaOrg; }
            set { _adresaOrg = value; }
        }

        /// <summary>
        /// Fills the boxes from orgAdr but does not keep a reference to it. _adresaOrg stays the
        /// new empty object from its initializer, so the buttons write into that object and orgAdr
        /// itself is left unchanged. A null orgAdr leaves every box empty.
        /// </summary>
        public frmRorOrgAdresa(WebSluzbaRor.GetOrganizationsResponseOrganizationAddress orgAdr)
        {
            InitializeComponent();
            if (orgAdr != null)
            {
                txtCastObce.Text = orgAdr.CastObce;
                txtCisEvid.Text = orgAdr.CisloEvidencni;
                txtCisOri.Text = orgAdr.CisloOrientacni;
                txtCisPopis.Text = orgAdr.CisloPopisne;
                txtMestskaCast.Text = orgAdr.MestskaCast;
                txtObec.Text = orgAdr.Obec;
                txtOkres.Text = orgAdr.Okres;
                txtPoBox.Text = orgAdr.POBox;
                txtPsc.Text = orgAdr.PSC;
                txtUlice.Text = orgAdr.Ulice;
                txtZeme.Text = orgAdr.Zeme;
            }

            // Only these four boxes, the ones the designer shades Ivory, get the hint that their
            // value appears in the ROR header.
            toolTipAdresa.SetToolTip(txtObec, "údaj bude zobrazen v záhlaví ROR");
            toolTipAdresa.SetToolTip(txtCisPopis, "údaj bude zobrazen v záhlaví ROR");
            toolTipAdresa.SetToolTip(txtPsc, "údaj bude zobrazen v záhlaví ROR");
            toolTipAdresa.SetToolTip(txtUlice, "údaj bude zobrazen v záhlaví ROR");
        }

        /// <summary>
        /// Pouze pro WinDesigner
        /// </summary>
        public frmRorOrgAdresa()
        {
            InitializeComponent();
        }

        private void RorOrgAdresa_Load(object sender, EventArgs e)
        {

        }

        private void btnZavrit_Click(object sender, EventArgs e)
        {
            _adresaOrg.Obec = null;
            _adresaOrg.CastObce = txtCastObce.Text.Trim();
            _adresaOrg.CisloEvidencni = txtCisEvid.Text.Trim();
            _adresaOrg.CisloOrientacni = txtCisOri.Text.Trim();
            _adresaOrg.CisloPopisne = txtCisPopis.Text.Trim();
            _adresaOrg.MestskaCast = txtMestskaCast.Text.Trim();
            _adresaOrg.Obec = null;
            _adresaOrg.Okres = txtOkres.Text.Trim();
            _adresaOrg.POBox = txtPoBox.Text.Trim();
            _adresaOrg.PSC = txtPsc.Text.Trim();
            _adresaOrg.Ulice = txtUlice.Text.Trim();
            _adresaOrg.Zeme = txtZeme.Text.Trim();

            // As with the save button, the form is hidden here, not disposed.
            this.Visible = false;
        }

        /// <summary>
        /// Trim removes leading and trailing whitespace, so a box holding only spaces yields an
        /// empty string, never null. For example, "  Praha " is stored as "Praha".
        /// </summary>
        private void btnUlozit_Click(object sender, EventArgs e)
        {
            _adresaOrg.CastObce = txtCastObce.Text.Trim();
            _adresaOrg.CisloEvidencni = txtCisEvid.Text.Trim();
            _adresaOrg.CisloOrientacni = txtCisOri.Text.Trim();
            _adresaOrg.CisloPopisne = txtCisPopis.Text.Trim();
            _adresaOrg.MestskaCast = txtMestskaCast.Text.Trim();
            _adresaOrg.Obec = txtObec.Text.Trim();
            _adresaOrg.Okres = txtOkres.Text.Trim();
            _adresaOrg.POBox = txtPoBox.Text.Trim();
            _adresaOrg.PSC = txtPsc.Text.Trim();
            _adresaOrg.Ulice = txtUlice.Text.Trim();
            _adresaOrg.Zeme = txtZeme.Text.Trim();

            // Hiding instead of closing keeps the form and its _adresaOrg alive, so AdresaOrg can
            // still be read once the window is gone.
            this.Visible = false;
        }
    }
}
