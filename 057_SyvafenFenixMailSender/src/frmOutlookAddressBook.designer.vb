<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutlookAddressBook
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOutlookAddressBook))
        Me.btnKomu = New System.Windows.Forms.Button
        Me.btnSkryta = New System.Windows.Forms.Button
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.btnKopie = New System.Windows.Forms.Button
        Me.txtCc = New System.Windows.Forms.TextBox
        Me.txtBc = New System.Windows.Forms.TextBox
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnStorno = New System.Windows.Forms.Button
        Me.txtHledat = New System.Windows.Forms.TextBox
        Me.dgvAdresy = New System.Windows.Forms.DataGridView
        Me.cboTypAdresare = New System.Windows.Forms.ComboBox
        Me.lblHledat = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.dgvAdresy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnKomu
        '
        Me.btnKomu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKomu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKomu.Location = New System.Drawing.Point(12, 452)
        Me.btnKomu.Name = "btnKomu"
        Me.btnKomu.Size = New System.Drawing.Size(58, 23)
        Me.btnKomu.TabIndex = 10
        Me.btnKomu.Text = "Kom&u:"
        Me.btnKomu.UseVisualStyleBackColor = True
        '
        'btnSkryta
        '
        Me.btnSkryta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSkryta.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSkryta.Location = New System.Drawing.Point(12, 515)
        Me.btnSkryta.Name = "btnSkryta"
        Me.btnSkryta.Size = New System.Drawing.Size(58, 23)
        Me.btnSkryta.TabIndex = 14
        Me.btnSkryta.Text = "Skry&tá:"
        Me.btnSkryta.UseVisualStyleBackColor = True
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTo.Location = New System.Drawing.Point(76, 453)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(637, 22)
        Me.txtTo.TabIndex = 11
        '
        'btnKopie
        '
        Me.btnKopie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKopie.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKopie.Location = New System.Drawing.Point(12, 484)
        Me.btnKopie.Name = "btnKopie"
        Me.btnKopie.Size = New System.Drawing.Size(58, 23)
        Me.btnKopie.TabIndex = 12
        Me.btnKopie.Text = "Kopi&e:"
        Me.btnKopie.UseVisualStyleBackColor = True
        '
        'txtCc
        '
        Me.txtCc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCc.Location = New System.Drawing.Point(76, 485)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(637, 22)
        Me.txtCc.TabIndex = 13
        '
        'txtBc
        '
        Me.txtBc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBc.Location = New System.Drawing.Point(76, 515)
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(637, 22)
        Me.txtBc.TabIndex = 15
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(13, 545)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(699, 4)
        Me.grbCara.TabIndex = 13
        Me.grbCara.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(523, 557)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(91, 30)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 547)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 4)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(620, 557)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(91, 30)
        Me.btnStorno.TabIndex = 1
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'txtHledat
        '
        Me.txtHledat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHledat.Location = New System.Drawing.Point(76, 12)
        Me.txtHledat.Name = "txtHledat"
        Me.txtHledat.Size = New System.Drawing.Size(245, 20)
        Me.txtHledat.TabIndex = 5
        '
        'dgvAdresy
        '
        Me.dgvAdresy.AllowUserToAddRows = False
        Me.dgvAdresy.AllowUserToDeleteRows = False
        Me.dgvAdresy.AllowUserToResizeRows = False
        Me.dgvAdresy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAdresy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAdresy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAdresy.Location = New System.Drawing.Point(76, 42)
        Me.dgvAdresy.Name = "dgvAdresy"
        Me.dgvAdresy.RowHeadersVisible = False
        Me.dgvAdresy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAdresy.Size = New System.Drawing.Size(637, 397)
        Me.dgvAdresy.TabIndex = 9
        '
        'cboTypAdresare
        '
        Me.cboTypAdresare.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypAdresare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypAdresare.FormattingEnabled = True
        Me.cboTypAdresare.Location = New System.Drawing.Point(391, 10)
        Me.cboTypAdresare.Name = "cboTypAdresare"
        Me.cboTypAdresare.Size = New System.Drawing.Size(322, 21)
        Me.cboTypAdresare.TabIndex = 7
        '
        'lblHledat
        '
        Me.lblHledat.AutoSize = True
        Me.lblHledat.Location = New System.Drawing.Point(12, 15)
        Me.lblHledat.Name = "lblHledat"
        Me.lblHledat.Size = New System.Drawing.Size(41, 13)
        Me.lblHledat.TabIndex = 4
        Me.lblHledat.Text = "&Hledat:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "&Kontakty:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(338, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "&Adresář:"
        '
        'frmOutlookAddressBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(725, 592)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHledat)
        Me.Controls.Add(Me.cboTypAdresare)
        Me.Controls.Add(Me.dgvAdresy)
        Me.Controls.Add(Me.txtHledat)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnKomu)
        Me.Controls.Add(Me.btnSkryta)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.btnKopie)
        Me.Controls.Add(Me.txtCc)
        Me.Controls.Add(Me.txtBc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmOutlookAddressBook"
        Me.Text = "Výběr kontaktů Outlook"
        CType(Me.dgvAdresy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnKomu As System.Windows.Forms.Button
    Friend WithEvents btnSkryta As System.Windows.Forms.Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnKopie As System.Windows.Forms.Button
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents txtHledat As System.Windows.Forms.TextBox
    Friend WithEvents dgvAdresy As System.Windows.Forms.DataGridView
    Friend WithEvents cboTypAdresare As System.Windows.Forms.ComboBox
    Friend WithEvents lblHledat As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
