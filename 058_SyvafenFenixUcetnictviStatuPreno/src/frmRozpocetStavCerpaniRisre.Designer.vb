<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRozpocetStavCerpaniRisre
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozpocetStavCerpaniRisre))
    Me.dgvPolozky = New System.Windows.Forms.DataGridView
    Me.spcRozpocet = New System.Windows.Forms.SplitContainer
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.btnOdstranitDavku = New System.Windows.Forms.Button
    Me.cboStavZpracovani = New System.Windows.Forms.ComboBox
    Me.cboTypDavky = New System.Windows.Forms.ComboBox
    Me.btnNacistDavku = New System.Windows.Forms.Button
    Me.btnNovaZadost = New System.Windows.Forms.Button
    Me.grbCara = New System.Windows.Forms.GroupBox
    Me.txtNazevObsahuje = New System.Windows.Forms.TextBox
    Me.cboIco = New System.Windows.Forms.ComboBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.cboRok = New System.Windows.Forms.ComboBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.dgvDavka = New System.Windows.Forms.DataGridView
    Me.Label3 = New System.Windows.Forms.Label
    Me.lblPocDavky = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.lblPocPolozky = New System.Windows.Forms.Label
    CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.spcRozpocet, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.spcRozpocet.Panel1.SuspendLayout()
    Me.spcRozpocet.Panel2.SuspendLayout()
    Me.spcRozpocet.SuspendLayout()
    CType(Me.dgvDavka, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'dgvPolozky
    '
    Me.dgvPolozky.AllowUserToAddRows = False
    Me.dgvPolozky.AllowUserToDeleteRows = False
    Me.dgvPolozky.AllowUserToResizeRows = False
    Me.dgvPolozky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgvPolozky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvPolozky.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvPolozky.Location = New System.Drawing.Point(3, 20)
    Me.dgvPolozky.MultiSelect = False
    Me.dgvPolozky.Name = "dgvPolozky"
    Me.dgvPolozky.RowHeadersVisible = False
    Me.dgvPolozky.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvPolozky.Size = New System.Drawing.Size(990, 235)
    Me.dgvPolozky.TabIndex = 5
    '
    'spcRozpocet
    '
    Me.spcRozpocet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.spcRozpocet.Dock = System.Windows.Forms.DockStyle.Fill
    Me.spcRozpocet.Location = New System.Drawing.Point(0, 0)
    Me.spcRozpocet.Name = "spcRozpocet"
    Me.spcRozpocet.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'spcRozpocet.Panel1
    '
    Me.spcRozpocet.Panel1.Controls.Add(Me.GroupBox1)
    Me.spcRozpocet.Panel1.Controls.Add(Me.btnOdstranitDavku)
    Me.spcRozpocet.Panel1.Controls.Add(Me.cboStavZpracovani)
    Me.spcRozpocet.Panel1.Controls.Add(Me.cboTypDavky)
    Me.spcRozpocet.Panel1.Controls.Add(Me.btnNacistDavku)
    Me.spcRozpocet.Panel1.Controls.Add(Me.btnNovaZadost)
    Me.spcRozpocet.Panel1.Controls.Add(Me.grbCara)
    Me.spcRozpocet.Panel1.Controls.Add(Me.txtNazevObsahuje)
    Me.spcRozpocet.Panel1.Controls.Add(Me.cboIco)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label7)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label6)
    Me.spcRozpocet.Panel1.Controls.Add(Me.cboRok)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label5)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label4)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label2)
    Me.spcRozpocet.Panel1.Controls.Add(Me.dgvDavka)
    Me.spcRozpocet.Panel1.Controls.Add(Me.Label3)
    Me.spcRozpocet.Panel1.Controls.Add(Me.lblPocDavky)
    '
    'spcRozpocet.Panel2
    '
    Me.spcRozpocet.Panel2.Controls.Add(Me.dgvPolozky)
    Me.spcRozpocet.Panel2.Controls.Add(Me.Label1)
    Me.spcRozpocet.Panel2.Controls.Add(Me.lblPocPolozky)
    Me.spcRozpocet.Size = New System.Drawing.Size(1000, 549)
    Me.spcRozpocet.SplitterDistance = 283
    Me.spcRozpocet.TabIndex = 8
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Location = New System.Drawing.Point(7, 102)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(979, 4)
    Me.GroupBox1.TabIndex = 14
    Me.GroupBox1.TabStop = False
    '
    'btnOdstranitDavku
    '
    Me.btnOdstranitDavku.Location = New System.Drawing.Point(298, 75)
    Me.btnOdstranitDavku.Name = "btnOdstranitDavku"
    Me.btnOdstranitDavku.Size = New System.Drawing.Size(128, 23)
    Me.btnOdstranitDavku.TabIndex = 13
    Me.btnOdstranitDavku.Text = "Odstranit dávku"
    Me.btnOdstranitDavku.UseVisualStyleBackColor = True
    '
    'cboStavZpracovani
    '
    Me.cboStavZpracovani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboStavZpracovani.FormattingEnabled = True
    Me.cboStavZpracovani.Location = New System.Drawing.Point(477, 41)
    Me.cboStavZpracovani.Name = "cboStavZpracovani"
    Me.cboStavZpracovani.Size = New System.Drawing.Size(207, 21)
    Me.cboStavZpracovani.Sorted = True
    Me.cboStavZpracovani.TabIndex = 12
    '
    'cboTypDavky
    '
    Me.cboTypDavky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTypDavky.FormattingEnabled = True
    Me.cboTypDavky.Location = New System.Drawing.Point(136, 41)
    Me.cboTypDavky.Name = "cboTypDavky"
    Me.cboTypDavky.Size = New System.Drawing.Size(207, 21)
    Me.cboTypDavky.Sorted = True
    Me.cboTypDavky.TabIndex = 12
    '
    'btnNacistDavku
    '
    Me.btnNacistDavku.Enabled = False
    Me.btnNacistDavku.Location = New System.Drawing.Point(155, 75)
    Me.btnNacistDavku.Name = "btnNacistDavku"
    Me.btnNacistDavku.Size = New System.Drawing.Size(128, 23)
    Me.btnNacistDavku.TabIndex = 11
    Me.btnNacistDavku.Text = "Načíst položky"
    Me.btnNacistDavku.UseVisualStyleBackColor = True
    '
    'btnNovaZadost
    '
    Me.btnNovaZadost.Location = New System.Drawing.Point(10, 75)
    Me.btnNovaZadost.Name = "btnNovaZadost"
    Me.btnNovaZadost.Size = New System.Drawing.Size(128, 23)
    Me.btnNovaZadost.TabIndex = 10
    Me.btnNovaZadost.Text = "Nová žádost ..."
    Me.btnNovaZadost.UseVisualStyleBackColor = True
    '
    'grbCara
    '
    Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grbCara.Location = New System.Drawing.Point(7, 67)
    Me.grbCara.Name = "grbCara"
    Me.grbCara.Size = New System.Drawing.Size(979, 4)
    Me.grbCara.TabIndex = 9
    Me.grbCara.TabStop = False
    '
    'txtNazevObsahuje
    '
    Me.txtNazevObsahuje.Location = New System.Drawing.Point(477, 13)
    Me.txtNazevObsahuje.Name = "txtNazevObsahuje"
    Me.txtNazevObsahuje.Size = New System.Drawing.Size(207, 20)
    Me.txtNazevObsahuje.TabIndex = 3
    '
    'cboIco
    '
    Me.cboIco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboIco.FormattingEnabled = True
    Me.cboIco.Location = New System.Drawing.Point(136, 13)
    Me.cboIco.Name = "cboIco"
    Me.cboIco.Size = New System.Drawing.Size(207, 21)
    Me.cboIco.TabIndex = 2
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(70, 44)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(60, 13)
    Me.Label7.TabIndex = 1
    Me.Label7.Text = "Typ dávky:"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(378, 44)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(89, 13)
    Me.Label6.TabIndex = 1
    Me.Label6.Text = "Stav zpracování:"
    '
    'cboRok
    '
    Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboRok.FormattingEnabled = True
    Me.cboRok.Location = New System.Drawing.Point(38, 13)
    Me.cboRok.Name = "cboRok"
    Me.cboRok.Size = New System.Drawing.Size(58, 21)
    Me.cboRok.Sorted = True
    Me.cboRok.TabIndex = 2
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(348, 16)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(119, 13)
    Me.Label5.TabIndex = 1
    Me.Label5.Text = "Název dávky obsahuje:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(102, 16)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(28, 13)
    Me.Label4.TabIndex = 1
    Me.Label4.Text = "IČO:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(7, 16)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(30, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Rok:"
    '
    'dgvDavka
    '
    Me.dgvDavka.AllowUserToAddRows = False
    Me.dgvDavka.AllowUserToDeleteRows = False
    Me.dgvDavka.AllowUserToResizeRows = False
    Me.dgvDavka.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgvDavka.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvDavka.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvDavka.Location = New System.Drawing.Point(3, 125)
    Me.dgvDavka.MultiSelect = False
    Me.dgvDavka.Name = "dgvDavka"
    Me.dgvDavka.RowHeadersVisible = False
    Me.dgvDavka.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvDavka.Size = New System.Drawing.Size(990, 151)
    Me.dgvDavka.TabIndex = 0
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(4, 109)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(77, 13)
    Me.Label3.TabIndex = 6
    Me.Label3.Text = "Přehled dávek"
    '
    'lblPocDavky
    '
    Me.lblPocDavky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblPocDavky.Location = New System.Drawing.Point(893, 109)
    Me.lblPocDavky.Name = "lblPocDavky"
    Me.lblPocDavky.Size = New System.Drawing.Size(100, 13)
    Me.lblPocDavky.TabIndex = 8
    Me.lblPocDavky.Text = "---"
    Me.lblPocDavky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(4, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(76, 13)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "Položky dávky"
    '
    'lblPocPolozky
    '
    Me.lblPocPolozky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblPocPolozky.Location = New System.Drawing.Point(893, 4)
    Me.lblPocPolozky.Name = "lblPocPolozky"
    Me.lblPocPolozky.Size = New System.Drawing.Size(100, 13)
    Me.lblPocPolozky.TabIndex = 7
    Me.lblPocPolozky.Text = "---"
    Me.lblPocPolozky.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'frmRozpocetStavCerpaniRisre
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1000, 549)
    Me.Controls.Add(Me.spcRozpocet)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmRozpocetStavCerpaniRisre"
    Me.Text = "Stav a čerpání rozpočtu"
    CType(Me.dgvPolozky, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcRozpocet.Panel1.ResumeLayout(False)
    Me.spcRozpocet.Panel1.PerformLayout()
    Me.spcRozpocet.Panel2.ResumeLayout(False)
    Me.spcRozpocet.Panel2.PerformLayout()
    CType(Me.spcRozpocet, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcRozpocet.ResumeLayout(False)
    CType(Me.dgvDavka, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents dgvPolozky As System.Windows.Forms.DataGridView
  Friend WithEvents spcRozpocet As System.Windows.Forms.SplitContainer
  Friend WithEvents dgvDavka As System.Windows.Forms.DataGridView
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents grbCara As System.Windows.Forms.GroupBox
  Friend WithEvents lblPocDavky As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtNazevObsahuje As System.Windows.Forms.TextBox
  Friend WithEvents cboIco As System.Windows.Forms.ComboBox
  Friend WithEvents cboRok As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lblPocPolozky As System.Windows.Forms.Label
  Friend WithEvents btnNovaZadost As System.Windows.Forms.Button
  Friend WithEvents btnNacistDavku As System.Windows.Forms.Button
  Friend WithEvents cboStavZpracovani As System.Windows.Forms.ComboBox
  Friend WithEvents cboTypDavky As System.Windows.Forms.ComboBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents btnOdstranitDavku As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
