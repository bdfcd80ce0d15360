<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpravaSouboru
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpravaSouboru))
    Me.grbDetail = New System.Windows.Forms.GroupBox()
    Me.lblTypOperace = New System.Windows.Forms.Label()
    Me.lblVelikost = New System.Windows.Forms.Label()
    Me.lblSouborKde = New System.Windows.Forms.Label()
    Me.lblDescription = New System.Windows.Forms.Label()
    Me.btnStorno = New System.Windows.Forms.Button()
    Me.btnUlozitDoDb = New System.Windows.Forms.Button()
    Me.lblFileName = New System.Windows.Forms.Label()
    Me.rbtUlozitCestu = New System.Windows.Forms.RadioButton()
    Me.rbtUlozitObsah = New System.Windows.Forms.RadioButton()
    Me.txtDescription = New System.Windows.Forms.TextBox()
    Me.btnBrowse = New System.Windows.Forms.Button()
    Me.txtFileName = New System.Windows.Forms.TextBox()
    Me.dgvSoubory = New System.Windows.Forms.DataGridView()
    Me.grbSeznamDokumentu = New System.Windows.Forms.GroupBox()
    Me.btnOk = New System.Windows.Forms.Button()
    Me.btnVymazatDokument = New System.Windows.Forms.Button()
    Me.btnOpravitDokument = New System.Windows.Forms.Button()
    Me.btnPridatNovy = New System.Windows.Forms.Button()
    Me.btnUlozitDoSouboru = New System.Windows.Forms.Button()
    Me.btnZobrazitDokument = New System.Windows.Forms.Button()
    Me.grbDetail.SuspendLayout()
    CType(Me.dgvSoubory, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grbSeznamDokumentu.SuspendLayout()
    Me.SuspendLayout()
    '
    'grbDetail
    '
    Me.grbDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grbDetail.Controls.Add(Me.lblTypOperace)
    Me.grbDetail.Controls.Add(Me.lblVelikost)
    Me.grbDetail.Controls.Add(Me.lblSouborKde)
    Me.grbDetail.Controls.Add(Me.lblDescription)
    Me.grbDetail.Controls.Add(Me.btnStorno)
    Me.grbDetail.Controls.Add(Me.btnUlozitDoDb)
    Me.grbDetail.Controls.Add(Me.lblFileName)
    Me.grbDetail.Controls.Add(Me.rbtUlozitCestu)
    Me.grbDetail.Controls.Add(Me.rbtUlozitObsah)
    Me.grbDetail.Controls.Add(Me.txtDescription)
    Me.grbDetail.Controls.Add(Me.btnBrowse)
    Me.grbDetail.Controls.Add(Me.txtFileName)
    Me.grbDetail.Location = New System.Drawing.Point(2, 229)
    Me.grbDetail.Name = "grbDetail"
    Me.grbDetail.Size = New System.Drawing.Size(544, 147)
    Me.grbDetail.TabIndex = 1
    Me.grbDetail.TabStop = False
    Me.grbDetail.Text = "Detail"
    '
    'lblTypOperace
    '
    Me.lblTypOperace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblTypOperace.AutoSize = True
    Me.lblTypOperace.Location = New System.Drawing.Point(444, -2)
    Me.lblTypOperace.Name = "lblTypOperace"
    Me.lblTypOperace.Size = New System.Drawing.Size(0, 13)
    Me.lblTypOperace.TabIndex = 8
    Me.lblTypOperace.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblVelikost
    '
    Me.lblVelikost.Location = New System.Drawing.Point(6, 124)
    Me.lblVelikost.Name = "lblVelikost"
    Me.lblVelikost.Size = New System.Drawing.Size(435, 18)
    Me.lblVelikost.TabIndex = 6
    Me.lblVelikost.Text = "Velikost souboru:"
    '
    'lblSouborKde
    '
    Me.lblSouborKde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblSouborKde.AutoSize = True
    Me.lblSouborKde.ForeColor = System.Drawing.Color.Red
    Me.lblSouborKde.Location = New System.Drawing.Point(230, 16)
    Me.lblSouborKde.Name = "lblSouborKde"
    Me.lblSouborKde.Size = New System.Drawing.Size(49, 13)
    Me.lblSouborKde.TabIndex = 7
    Me.lblSouborKde.Text = "umístění"
    Me.lblSouborKde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblDescription
    '
    Me.lblDescription.AutoSize = True
    Me.lblDescription.Location = New System.Drawing.Point(9, 58)
    Me.lblDescription.Name = "lblDescription"
    Me.lblDescription.Size = New System.Drawing.Size(89, 13)
    Me.lblDescription.TabIndex = 3
    Me.lblDescription.Text = "&Popis dokumentu"
    '
    'btnStorno
    '
    Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnStorno.Enabled = False
    Me.btnStorno.Location = New System.Drawing.Point(419, 58)
    Me.btnStorno.Name = "btnStorno"
    Me.btnStorno.Size = New System.Drawing.Size(116, 23)
    Me.btnStorno.TabIndex = 6
    Me.btnStorno.Text = "S&torno"
    Me.btnStorno.UseVisualStyleBackColor = True
    '
    'btnUlozitDoDb
    '
    Me.btnUlozitDoDb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnUlozitDoDb.Enabled = False
    Me.btnUlozitDoDb.Location = New System.Drawing.Point(419, 29)
    Me.btnUlozitDoDb.Name = "btnUlozitDoDb"
    Me.btnUlozitDoDb.Size = New System.Drawing.Size(116, 23)
    Me.btnUlozitDoDb.TabIndex = 5
    Me.btnUlozitDoDb.Text = "&Uložit"
    Me.btnUlozitDoDb.UseVisualStyleBackColor = True
    '
    'lblFileName
    '
    Me.lblFileName.AutoSize = True
    Me.lblFileName.Location = New System.Drawing.Point(6, 16)
    Me.lblFileName.Name = "lblFileName"
    Me.lblFileName.Size = New System.Drawing.Size(79, 13)
    Me.lblFileName.TabIndex = 0
    Me.lblFileName.Text = "&Jméno souboru"
    '
    'rbtUlozitCestu
    '
    Me.rbtUlozitCestu.AutoSize = True
    Me.rbtUlozitCestu.Location = New System.Drawing.Point(184, 126)
    Me.rbtUlozitCestu.Name = "rbtUlozitCestu"
    Me.rbtUlozitCestu.Size = New System.Drawing.Size(147, 17)
    Me.rbtUlozitCestu.TabIndex = 4
    Me.rbtUlozitCestu.Text = "Uložit jen &cestu k souboru"
    Me.rbtUlozitCestu.UseVisualStyleBackColor = True
    '
    'rbtUlozitObsah
    '
    Me.rbtUlozitObsah.AutoSize = True
    Me.rbtUlozitObsah.Checked = True
    Me.rbtUlozitObsah.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.rbtUlozitObsah.Location = New System.Drawing.Point(9, 126)
    Me.rbtUlozitObsah.Name = "rbtUlozitObsah"
    Me.rbtUlozitObsah.Size = New System.Drawing.Size(169, 17)
    Me.rbtUlozitObsah.TabIndex = 3
    Me.rbtUlozitObsah.TabStop = True
    Me.rbtUlozitObsah.Text = "Uložit do databáze obsa&h"
    Me.rbtUlozitObsah.UseVisualStyleBackColor = True
    '
    'txtDescription
    '
    Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription.Location = New System.Drawing.Point(9, 74)
    Me.txtDescription.Multiline = True
    Me.txtDescription.Name = "txtDescription"
    Me.txtDescription.ReadOnly = True
    Me.txtDescription.Size = New System.Drawing.Size(400, 41)
    Me.txtDescription.TabIndex = 4
    '
    'btnBrowse
    '
    Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnBrowse.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnBrowse.Enabled = False
    Me.btnBrowse.Location = New System.Drawing.Point(322, 30)
    Me.btnBrowse.Name = "btnBrowse"
    Me.btnBrowse.Size = New System.Drawing.Size(87, 23)
    Me.btnBrowse.TabIndex = 2
    Me.btnBrowse.Text = " Na&listovat ..."
    Me.btnBrowse.UseVisualStyleBackColor = True
    '
    'txtFileName
    '
    Me.txtFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFileName.Location = New System.Drawing.Point(9, 32)
    Me.txtFileName.Name = "txtFileName"
    Me.txtFileName.ReadOnly = True
    Me.txtFileName.Size = New System.Drawing.Size(307, 20)
    Me.txtFileName.TabIndex = 1
    '
    'dgvSoubory
    '
    Me.dgvSoubory.AllowUserToAddRows = False
    Me.dgvSoubory.AllowUserToDeleteRows = False
    Me.dgvSoubory.AllowUserToResizeRows = False
    Me.dgvSoubory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgvSoubory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.dgvSoubory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvSoubory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvSoubory.Location = New System.Drawing.Point(9, 19)
    Me.dgvSoubory.MultiSelect = False
    Me.dgvSoubory.Name = "dgvSoubory"
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvSoubory.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.dgvSoubory.RowHeadersVisible = False
    Me.dgvSoubory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvSoubory.Size = New System.Drawing.Size(400, 195)
    Me.dgvSoubory.TabIndex = 6
    '
    'grbSeznamDokumentu
    '
    Me.grbSeznamDokumentu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnOk)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnVymazatDokument)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnOpravitDokument)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnPridatNovy)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnUlozitDoSouboru)
    Me.grbSeznamDokumentu.Controls.Add(Me.btnZobrazitDokument)
    Me.grbSeznamDokumentu.Controls.Add(Me.dgvSoubory)
    Me.grbSeznamDokumentu.Location = New System.Drawing.Point(2, 3)
    Me.grbSeznamDokumentu.Name = "grbSeznamDokumentu"
    Me.grbSeznamDokumentu.Size = New System.Drawing.Size(544, 220)
    Me.grbSeznamDokumentu.TabIndex = 0
    Me.grbSeznamDokumentu.TabStop = False
    Me.grbSeznamDokumentu.Text = "Dokumenty v úložišti"
    '
    'btnOk
    '
    Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnOk.Location = New System.Drawing.Point(419, 19)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(116, 23)
    Me.btnOk.TabIndex = 0
    Me.btnOk.Text = "&OK"
    Me.btnOk.UseVisualStyleBackColor = True
    '
    'btnVymazatDokument
    '
    Me.btnVymazatDokument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnVymazatDokument.Enabled = False
    Me.btnVymazatDokument.Location = New System.Drawing.Point(419, 175)
    Me.btnVymazatDokument.Name = "btnVymazatDokument"
    Me.btnVymazatDokument.Size = New System.Drawing.Size(116, 23)
    Me.btnVymazatDokument.TabIndex = 5
    Me.btnVymazatDokument.Text = "Vy&mazat dokument"
    Me.btnVymazatDokument.UseVisualStyleBackColor = True
    '
    'btnOpravitDokument
    '
    Me.btnOpravitDokument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOpravitDokument.Enabled = False
    Me.btnOpravitDokument.Location = New System.Drawing.Point(419, 146)
    Me.btnOpravitDokument.Name = "btnOpravitDokument"
    Me.btnOpravitDokument.Size = New System.Drawing.Size(116, 23)
    Me.btnOpravitDokument.TabIndex = 4
    Me.btnOpravitDokument.Text = "Opr&avit dokument"
    Me.btnOpravitDokument.UseVisualStyleBackColor = True
    '
    'btnPridatNovy
    '
    Me.btnPridatNovy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPridatNovy.Location = New System.Drawing.Point(419, 117)
    Me.btnPridatNovy.Name = "btnPridatNovy"
    Me.btnPridatNovy.Size = New System.Drawing.Size(116, 23)
    Me.btnPridatNovy.TabIndex = 3
    Me.btnPridatNovy.Text = "Přidat &nový"
    Me.btnPridatNovy.UseVisualStyleBackColor = True
    '
    'btnUlozitDoSouboru
    '
    Me.btnUlozitDoSouboru.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnUlozitDoSouboru.Enabled = False
    Me.btnUlozitDoSouboru.Location = New System.Drawing.Point(419, 77)
    Me.btnUlozitDoSouboru.Name = "btnUlozitDoSouboru"
    Me.btnUlozitDoSouboru.Size = New System.Drawing.Size(116, 23)
    Me.btnUlozitDoSouboru.TabIndex = 2
    Me.btnUlozitDoSouboru.Text = "Uložit do &souboru"
    Me.btnUlozitDoSouboru.UseVisualStyleBackColor = True
    '
    'btnZobrazitDokument
    '
    Me.btnZobrazitDokument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnZobrazitDokument.Enabled = False
    Me.btnZobrazitDokument.Location = New System.Drawing.Point(419, 48)
    Me.btnZobrazitDokument.Name = "btnZobrazitDokument"
    Me.btnZobrazitDokument.Size = New System.Drawing.Size(116, 23)
    Me.btnZobrazitDokument.TabIndex = 1
    Me.btnZobrazitDokument.Text = "&Zobrazit dokument"
    Me.btnZobrazitDokument.UseVisualStyleBackColor = True
    '
    'frmSpravaSouboru
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnOk
    Me.ClientSize = New System.Drawing.Size(549, 377)
    Me.Controls.Add(Me.grbSeznamDokumentu)
    Me.Controls.Add(Me.grbDetail)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MinimizeBox = False
    Me.Name = "frmSpravaSouboru"
    Me.ShowInTaskbar = False
    Me.Text = "Správa dokumentů"
    Me.grbDetail.ResumeLayout(False)
    Me.grbDetail.PerformLayout()
    CType(Me.dgvSoubory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grbSeznamDokumentu.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
  Friend WithEvents dgvSoubory As System.Windows.Forms.DataGridView
  Friend WithEvents txtDescription As System.Windows.Forms.TextBox
  Friend WithEvents btnBrowse As System.Windows.Forms.Button
  Friend WithEvents txtFileName As System.Windows.Forms.TextBox
  Friend WithEvents lblDescription As System.Windows.Forms.Label
  Friend WithEvents lblFileName As System.Windows.Forms.Label
  Friend WithEvents rbtUlozitCestu As System.Windows.Forms.RadioButton
  Friend WithEvents rbtUlozitObsah As System.Windows.Forms.RadioButton
  Friend WithEvents grbSeznamDokumentu As System.Windows.Forms.GroupBox
  Friend WithEvents btnVymazatDokument As System.Windows.Forms.Button
  Friend WithEvents btnOpravitDokument As System.Windows.Forms.Button
  Friend WithEvents btnPridatNovy As System.Windows.Forms.Button
  Friend WithEvents btnUlozitDoSouboru As System.Windows.Forms.Button
  Friend WithEvents btnZobrazitDokument As System.Windows.Forms.Button
  Friend WithEvents btnOk As System.Windows.Forms.Button
  Friend WithEvents btnStorno As System.Windows.Forms.Button
  Friend WithEvents btnUlozitDoDb As System.Windows.Forms.Button
  Friend WithEvents lblVelikost As System.Windows.Forms.Label
  Friend WithEvents lblSouborKde As System.Windows.Forms.Label
  Friend WithEvents lblTypOperace As System.Windows.Forms.Label

End Class
