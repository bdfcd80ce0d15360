namespace Syvafen.IDM.ConfigEditorUtil
{
    partial class frmRorOrgAdresa
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.lblObec = new System.Windows.Forms.Label();
            this.txtObec = new System.Windows.Forms.TextBox();
            this.txtCastObce = new System.Windows.Forms.TextBox();
            this.lblCastObce = new System.Windows.Forms.Label();
            this.lblMestskaCast = new System.Windows.Forms.Label();
            this.txtMestskaCast = new System.Windows.Forms.TextBox();
            this.lblUlice = new System.Windows.Forms.Label();
            this.txtUlice = new System.Windows.Forms.TextBox();
            this.lblCisEvid = new System.Windows.Forms.Label();
            this.txtCisEvid = new System.Windows.Forms.TextBox();
            this.lblCisOri = new System.Windows.Forms.Label();
            this.txtCisOri = new System.Windows.Forms.TextBox();
            this.lblCisPopis = new System.Windows.Forms.Label();
            this.txtCisPopis = new System.Windows.Forms.TextBox();
            this.lblPsc = new System.Windows.Forms.Label();
            this.txtPsc = new System.Windows.Forms.TextBox();
            this.lblPoBox = new System.Windows.Forms.Label();
            this.txtPoBox = new System.Windows.Forms.TextBox();
            this.lblOkres = new System.Windows.Forms.Label();
            this.txtOkres = new System.Windows.Forms.TextBox();
            this.lblZeme = new System.Windows.Forms.Label();
            this.txtZeme = new System.Windows.Forms.TextBox();
            this.btnUlozit = new System.Windows.Forms.Button();
            this.btnZavrit = new System.Windows.Forms.Button();
            this.toolTipAdresa = new System.Windows.Forms.ToolTip(this.components);
            this.SuspendLayout();
            // 
            // lblObec
            // 
            this.lblObec.AutoSize = true;
            this.lblObec.Location = new System.Drawing.Point(11, 26);
            this.lblObec.Name = "lblObec";
            this.lblObec.Size = new System.Drawing.Size(36, 13);
            this.lblObec.TabIndex = 0;
            this.lblObec.Text = "Obec:";
            // 
            // txtObec
            // 
            this.txtObec.BackColor = System.Drawing.Color.Ivory;
            this.txtObec.Location = new System.Drawing.Point(103, 19);
            this.txtObec.Name = "txtObec";
            this.txtObec.Size = new System.Drawing.Size(276, 20);
            this.txtObec.TabIndex = 1;
            // 
            // txtCastObce
            // 
            this.txtCastObce.Location = new System.Drawing.Point(103, 46);
            this.txtCastObce.Name = "txtCastObce";
            this.txtCastObce.Size = new System.Drawing.Size(276, 20);
            this.txtCastObce.TabIndex = 2;
            // 
            // lblCastObce
            // 
            this.lblCastObce.AutoSize = true;
            this.lblCastObce.Location = new System.Drawing.Point(11, 53);
            this.lblCastObce.Name = "lblCastObce";
            this.lblCastObce.Size = new System.Drawing.Size(58, 13);
            this.lblCastObce.TabIndex = 3;
            this.lblCastObce.Text = "Část obce:";
            // 
            // lblMestskaCast
            // 
            this.lblMestskaCast.AutoSize = true;
            this.lblMestskaCast.Location = new System.Drawing.Point(11, 75);
            this.lblMestskaCast.Name = "lblMestskaCast";
            this.lblMestskaCast.Size = new System.Drawing.Size(73, 13);
            this.lblMestskaCast.TabIndex = 5;
            this.lblMestskaCast.Text = "Městská část:";
            // 
            // txtMestskaCast
            // 
            this.txtMestskaCast.Location = new System.Drawing.Point(103, 72);
            this.txtMestskaCast.Name = "txtMestskaCast";
            this.txtMestskaCast.Size = new System.Drawing.Size(276, 20);
            this.txtMestskaCast.TabIndex = 4;
            // 
            // lblUlice
            // 
            this.lblUlice.AutoSize = true;
            this.lblUlice.Location = new System.Drawing.Point(11, 101);
            this.lblUlice.Name = "lblUlice";
            this.lblUlice.Size = new System.Drawing.Size(34, 13);
            this.lblUlice.TabIndex = 7;
            this.lblUlice.Text = "Ulice:";
            // 
            // txtUlice
            // 
            this.txtUlice.BackColor = System.Drawing.Color.Ivory;
            this.txtUlice.Location = new System.Drawing.Point(103, 98);
            this.txtUlice.Name = "txtUlice";
            this.txtUlice.Size = new System.Drawing.Size(276, 20);
            this.txtUlice.TabIndex = 6;
            // 
            // lblCisEvid
            // 
            this.lblCisEvid.AutoSize = true;
            this.lblCisEvid.Location = new System.Drawing.Point(11, 127);
            this.lblCisEvid.Name = "lblCisEvid";
            this.lblCisEvid.Size = new System.Drawing.Size(85, 13);
            this.lblCisEvid.TabIndex = 9;
            this.lblCisEvid.Text = "Číslo evidenční:";
            // 
            // txtCisEvid
            // 
            this.txtCisEvid.Location = new System.Drawing.Point(103, 124);
            this.txtCisEvid.Name = "txtCisEvid";
            this.txtCisEvid.Size = new System.Drawing.Size(67, 20);
            this.txtCisEvid.TabIndex = 8;
            // 
            // lblCisOri
            // 
            this.lblCisOri.AutoSize = true;
            this.lblCisOri.Location = new System.Drawing.Point(11, 153);
            this.lblCisOri.Name = "lblCisOri";
            this.lblCisOri.Size = new System.Drawing.Size(85, 13);
            this.lblCisOri.TabIndex = 11;
            this.lblCisOri.Text = "Číslo orientační:";
            // 
            // txtCisOri
            // 
            this.txtCisOri.Location = new System.Drawing.Point(103, 150);
            this.txtCisOri.Name = "txtCisOri";
            this.txtCisOri.Size = new System.Drawing.Size(67, 20);
            this.txtCisOri.TabIndex = 10;
            // 
            // lblCisPopis
            // 
            this.lblCisPopis.AutoSize = true;
            this.lblCisPopis.Location = new System.Drawing.Point(11, 179);
            this.lblCisPopis.Name = "lblCisPopis";
            this.lblCisPopis.Size = new System.Drawing.Size(74, 13);
            this.lblCisPopis.TabIndex = 13;
            this.lblCisPopis.Text = "Číslo popisné:";
            // 
            // txtCisPopis
            // 
            this.txtCisPopis.BackColor = System.Drawing.Color.Ivory;
            this.txtCisPopis.Location = new System.Drawing.Point(103, 176);
            this.txtCisPopis.Name = "txtCisPopis";
            this.txtCisPopis.Size = new System.Drawing.Size(67, 20);
            this.txtCisPopis.TabIndex = 12;
            // 
            // lblPsc
            // 
            this.lblPsc.AutoSize = true;
            this.lblPsc.Location = new System.Drawing.Point(11, 205);
            this.lblPsc.Name = "lblPsc";
            this.lblPsc.Size = new System.Drawing.Size(31, 13);
            this.lblPsc.TabIndex = 15;
            this.lblPsc.Text = "PSČ:";
            // 
            // txtPsc
            // 
            this.txtPsc.BackColor = System.Drawing.Color.Ivory;
            this.txtPsc.Location = new System.Drawing.Point(103, 202);
            this.txtPsc.Name = "txtPsc";
            this.txtPsc.Size = new System.Drawing.Size(67, 20);
            this.txtPsc.TabIndex = 14;
            // 
            // lblPoBox
            // 
            this.lblPoBox.AutoSize = true;
            this.lblPoBox.Location = new System.Drawing.Point(11, 257);
            this.lblPoBox.Name = "lblPoBox";
            this.lblPoBox.Size = new System.Drawing.Size(45, 13);
            this.lblPoBox.TabIndex = 17;
            this.lblPoBox.Text = "PO box:";
            // 
            // txtPoBox
            // 
            this.txtPoBox.Location = new System.Drawing.Point(103, 254);
            this.txtPoBox.Name = "txtPoBox";
            this.txtPoBox.Size = new System.Drawing.Size(276, 20);
            this.txtPoBox.TabIndex = 16;
            // 
            // lblOkres
            // 
            this.lblOkres.AutoSize = true;
            this.lblOkres.Location = new System.Drawing.Point(11, 231);
            this.lblOkres.Name = "lblOkres";
            this.lblOkres.Size = new System.Drawing.Size(38, 13);
            this.lblOkres.TabIndex = 19;
            this.lblOkres.Text = "Okres:";
            // 
            // txtOkres
            // 
            this.txtOkres.Location = new System.Drawing.Point(103, 228);
            this.txtOkres.Name = "txtOkres";
            this.txtOkres.Size = new System.Drawing.Size(276, 20);
            this.txtOkres.TabIndex = 18;
            // 
            // lblZeme
            // 
            this.lblZeme.AutoSize = true;
            this.lblZeme.Location = new System.Drawing.Point(11, 283);
            this.lblZeme.Name = "lblZeme";
            this.lblZeme.Size = new System.Drawing.Size(37, 13);
            this.lblZeme.TabIndex = 21;
            this.lblZeme.Text = "Země:";
            // 
            // txtZeme
            // 
            this.txtZeme.Location = new System.Drawing.Point(103, 280);
            this.txtZeme.Name = "txtZeme";
            this.txtZeme.Size = new System.Drawing.Size(276, 20);
            this.txtZeme.TabIndex = 20;
            // 
            // btnUlozit
            // 
            this.btnUlozit.Location = new System.Drawing.Point(209, 324);
            this.btnUlozit.Name = "btnUlozit";
            this.btnUlozit.Size = new System.Drawing.Size(76, 28);
            this.btnUlozit.TabIndex = 22;
            this.btnUlozit.Text = "&Uložit";
            this.btnUlozit.UseVisualStyleBackColor = true;
            this.btnUlozit.Click += new System.EventHandler(this.btnUlozit_Click);
            // 
            // btnZavrit
            // 
            this.btnZavrit.Location = new System.Drawing.Point(303, 324);
            this.btnZavrit.Name = "btnZavrit";
            this.btnZavrit.Size = new System.Drawing.Size(76, 28);
            this.btnZavrit.TabIndex = 23;
            this.btnZavrit.Text = "&Zavřít";
            this.btnZavrit.UseVisualStyleBackColor = true;
            this.btnZavrit.Click += new System.EventHandler(this.btnZavrit_Click);
            // 
            // frmRorOrgAdresa
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(404, 375);
            this.ControlBox = false;
            this.Controls.Add(this.btnZavrit);
            this.Controls.Add(this.btnUlozit);
            this.Controls.Add(this.lblZeme);
            this.Controls.Add(this.txtZeme);
            this.Controls.Add(this.lblOkres);
            this.Controls.Add(this.txtOkres);
            this.Controls.Add(this.lblPoBox);
            this.Controls.Add(this.txtPoBox);
            this.Controls.Add(this.lblPsc);
            this.Controls.Add(this.txtPsc);
            this.Controls.Add(this.lblCisPopis);
            this.Controls.Add(this.txtCisPopis);
            this.Controls.Add(this.lblCisOri);
            this.Controls.Add(this.txtCisOri);
            this.Controls.Add(this.lblCisEvid);
            this.Controls.Add(this.txtCisEvid);
            this.Controls.Add(this.lblUlice);
            this.Controls.Add(this.txtUlice);
            this.Controls.Add(this.lblMestskaCast);
            this.Controls.Add(this.txtMestskaCast);
            this.Controls.Add(this.lblCastObce);
            this.Controls.Add(this.txtCastObce);
            this.Controls.Add(this.txtObec);
            this.Controls.Add(this.lblObec);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmRorOrgAdresa";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Adresní údaje";
            this.Load += new System.EventHandler(this.RorOrgAdresa_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblObec;
        private System.Windows.Forms.TextBox txtObec;
        private System.Windows.Forms.TextBox txtCastObce;
        private System.Windows.Forms.Label lblCastObce;
        private System.Windows.Forms.Label lblMestskaCast;
        private System.Windows.Forms.TextBox txtMestskaCast;
        private System.Windows.Forms.Label lblUlice;
        private System.Windows.Forms.TextBox txtUlice;
        private System.Windows.Forms.Label lblCisEvid;
        private System.Windows.Forms.TextBox txtCisEvid;
        private System.Windows.Forms.Label lblCisOri;
        private System.Windows.Forms.TextBox txtCisOri;
        private System.Windows.Forms.Label lblCisPopis;
        private System.Windows.Forms.TextBox txtCisPopis;
        private System.Windows.Forms.Label lblPsc;
        private System.Windows.Forms.TextBox txtPsc;
        private System.Windows.Forms.Label lblPoBox;
        private System.Windows.Forms.TextBox txtPoBox;
        private System.Windows.Forms.Label lblOkres;
        private System.Windows.Forms.TextBox txtOkres;
        private System.Windows.Forms.Label lblZeme;
        private System.Windows.Forms.TextBox txtZeme;
        private System.Windows.Forms.Button btnUlozit;
        private System.Windows.Forms.Button btnZavrit;
        private System.Windows.Forms.ToolTip toolTipAdresa;
    }
}
