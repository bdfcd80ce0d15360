<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVystupJasu
    Inherits Syvafen.Fenix.UcetnictviStatuPrenosy.frmPredekZpracVykazu

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVystupJasu))
        Me.lblSavePath = New System.Windows.Forms.Label
        Me.txtJasuSavePath = New System.Windows.Forms.TextBox
        Me.btnNalistovat = New System.Windows.Forms.Button
        Me.dgvVykazyProJasu = New System.Windows.Forms.DataGridView
        Me.btnVystupJasu = New System.Windows.Forms.Button
        Me.btnVykazyAll = New System.Windows.Forms.Button
        Me.btnVykazyNone = New System.Windows.Forms.Button
        Me.lblPripravenevykazy = New System.Windows.Forms.Label
        Me.chkPoUlozeniOtevrit = New System.Windows.Forms.CheckBox
        Me.btnOtevritPrehled = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnZobrazitVykaz = New System.Windows.Forms.Button
        Me.lblPoctyVystupJasu = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboCsvSeparator = New System.Windows.Forms.ComboBox
        Me.lblFormatR67 = New System.Windows.Forms.Label
        Me.rbtFormatR67txt = New System.Windows.Forms.RadioButton
        Me.rbtFormatR67xml = New System.Windows.Forms.RadioButton
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvVykazyProJasu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.rbtFormatR67xml)
        Me.spcKontejner.Panel2.Controls.Add(Me.rbtFormatR67txt)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblFormatR67)
        Me.spcKontejner.Panel2.Controls.Add(Me.cboCsvSeparator)
        Me.spcKontejner.Panel2.Controls.Add(Me.Label2)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPoctyVystupJasu)
        Me.spcKontejner.Panel2.Controls.Add(Me.chkPoUlozeniOtevrit)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPripravenevykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnOtevritPrehled)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitVykaz)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvVykazyProJasu)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyAll)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyNone)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVystupJasu)
        Me.spcKontejner.Panel2.Controls.Add(Me.txtJasuSavePath)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnNalistovat)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblSavePath)
        Me.spcKontejner.Size = New System.Drawing.Size(852, 552)
        Me.spcKontejner.SplitterDistance = 219
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(499, 5)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(752, 33)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(658, 33)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(499, 43)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(557, 43)
        '
        'lblSavePath
        '
        Me.lblSavePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSavePath.AutoSize = True
        Me.lblSavePath.Location = New System.Drawing.Point(9, 275)
        Me.lblSavePath.Name = "lblSavePath"
        Me.lblSavePath.Size = New System.Drawing.Size(134, 13)
        Me.lblSavePath.TabIndex = 41
        Me.lblSavePath.Text = "Soubory ukládat do složky:"
        '
        'txtJasuSavePath
        '
        Me.txtJasuSavePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJasuSavePath.Location = New System.Drawing.Point(166, 272)
        Me.txtJasuSavePath.Name = "txtJasuSavePath"
        Me.txtJasuSavePath.ReadOnly = True
        Me.txtJasuSavePath.Size = New System.Drawing.Size(561, 20)
        Me.txtJasuSavePath.TabIndex = 42
        '
        'btnNalistovat
        '
        Me.btnNalistovat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNalistovat.Location = New System.Drawing.Point(737, 270)
        Me.btnNalistovat.Name = "btnNalistovat"
        Me.btnNalistovat.Size = New System.Drawing.Size(105, 23)
        Me.btnNalistovat.TabIndex = 43
        Me.btnNalistovat.Text = " Nalistovat ..."
        Me.ToolTip1.SetToolTip(Me.btnNalistovat, "Výběr složky pro výstup souborů JASU")
        Me.btnNalistovat.UseVisualStyleBackColor = True
        '
        'dgvVykazyProJasu
        '
        Me.dgvVykazyProJasu.AllowUserToAddRows = False
        Me.dgvVykazyProJasu.AllowUserToDeleteRows = False
        Me.dgvVykazyProJasu.AllowUserToResizeRows = False
        Me.dgvVykazyProJasu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVykazyProJasu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVykazyProJasu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVykazyProJasu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVykazyProJasu.Location = New System.Drawing.Point(11, 35)
        Me.dgvVykazyProJasu.Name = "dgvVykazyProJasu"
        Me.dgvVykazyProJasu.RowHeadersVisible = False
        Me.dgvVykazyProJasu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVykazyProJasu.Size = New System.Drawing.Size(830, 226)
        Me.dgvVykazyProJasu.TabIndex = 44
        '
        'btnVystupJasu
        '
        Me.btnVystupJasu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVystupJasu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnVystupJasu.Location = New System.Drawing.Point(707, 6)
        Me.btnVystupJasu.Name = "btnVystupJasu"
        Me.btnVystupJasu.Size = New System.Drawing.Size(133, 23)
        Me.btnVystupJasu.TabIndex = 45
        Me.btnVystupJasu.Text = "Vytvořit výstup"
        Me.ToolTip1.SetToolTip(Me.btnVystupJasu, "Vytvoří soubory JASU pro vybrané výkazy")
        Me.btnVystupJasu.UseVisualStyleBackColor = True
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(407, 6)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyAll.TabIndex = 51
        Me.btnVykazyAll.Text = "Všechny"
        Me.btnVykazyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnVykazyAll, "Označí všechny výkazy")
        Me.btnVykazyAll.UseVisualStyleBackColor = True
        '
        'btnVykazyNone
        '
        Me.btnVykazyNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyNone.Image = My.Resources.Resources.RighsRestrictedHS
        Me.btnVykazyNone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyNone.Location = New System.Drawing.Point(487, 6)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyNone.TabIndex = 50
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnVykazyNone, "Odznačí všechny výkazy")
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'lblPripravenevykazy
        '
        Me.lblPripravenevykazy.AutoSize = True
        Me.lblPripravenevykazy.Location = New System.Drawing.Point(14, 16)
        Me.lblPripravenevykazy.Name = "lblPripravenevykazy"
        Me.lblPripravenevykazy.Size = New System.Drawing.Size(144, 13)
        Me.lblPripravenevykazy.TabIndex = 52
        Me.lblPripravenevykazy.Text = "Výkazy připravené k výstupu"
        '
        'chkPoUlozeniOtevrit
        '
        Me.chkPoUlozeniOtevrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPoUlozeniOtevrit.AutoSize = True
        Me.chkPoUlozeniOtevrit.Location = New System.Drawing.Point(166, 302)
        Me.chkPoUlozeniOtevrit.Name = "chkPoUlozeniOtevrit"
        Me.chkPoUlozeniOtevrit.Size = New System.Drawing.Size(150, 17)
        Me.chkPoUlozeniOtevrit.TabIndex = 53
        Me.chkPoUlozeniOtevrit.Text = "po uložení otevřít přehled"
        Me.ToolTip1.SetToolTip(Me.chkPoUlozeniOtevrit, "Po dokončení výstupu bude otevřen přehled vytvořených souborů")
        Me.chkPoUlozeniOtevrit.UseVisualStyleBackColor = True
        '
        'btnOtevritPrehled
        '
        Me.btnOtevritPrehled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOtevritPrehled.Location = New System.Drawing.Point(737, 297)
        Me.btnOtevritPrehled.Name = "btnOtevritPrehled"
        Me.btnOtevritPrehled.Size = New System.Drawing.Size(105, 23)
        Me.btnOtevritPrehled.TabIndex = 54
        Me.btnOtevritPrehled.Text = " Otevřít přehled ..."
        Me.ToolTip1.SetToolTip(Me.btnOtevritPrehled, "Otevření přehledu složkys výstupními soubory")
        Me.btnOtevritPrehled.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnZobrazitVykaz
        '
        Me.btnZobrazitVykaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitVykaz.Location = New System.Drawing.Point(567, 6)
        Me.btnZobrazitVykaz.Name = "btnZobrazitVykaz"
        Me.btnZobrazitVykaz.Size = New System.Drawing.Size(134, 23)
        Me.btnZobrazitVykaz.TabIndex = 55
        Me.btnZobrazitVykaz.Text = "Zobrazit výkaz"
        Me.btnZobrazitVykaz.UseVisualStyleBackColor = True
        '
        'lblPoctyVystupJasu
        '
        Me.lblPoctyVystupJasu.AutoSize = True
        Me.lblPoctyVystupJasu.Location = New System.Drawing.Point(190, 16)
        Me.lblPoctyVystupJasu.Name = "lblPoctyVystupJasu"
        Me.lblPoctyVystupJasu.Size = New System.Drawing.Size(0, 13)
        Me.lblPoctyVystupJasu.TabIndex = 56
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Oddělovač &CSV:"
        '
        'cboCsvSeparator
        '
        Me.cboCsvSeparator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboCsvSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCsvSeparator.FormattingEnabled = True
        Me.cboCsvSeparator.Items.AddRange(New Object() {"{Tab}", ";", ","})
        Me.cboCsvSeparator.Location = New System.Drawing.Point(101, 300)
        Me.cboCsvSeparator.Name = "cboCsvSeparator"
        Me.cboCsvSeparator.Size = New System.Drawing.Size(57, 21)
        Me.cboCsvSeparator.TabIndex = 58
        '
        'lblFormatR67
        '
        Me.lblFormatR67.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFormatR67.AutoSize = True
        Me.lblFormatR67.Location = New System.Drawing.Point(353, 303)
        Me.lblFormatR67.Name = "lblFormatR67"
        Me.lblFormatR67.Size = New System.Drawing.Size(154, 13)
        Me.lblFormatR67.TabIndex = 59
        Me.lblFormatR67.Text = "Formát výstupu pro výkaz R67:"
        '
        'rbtFormatR67txt
        '
        Me.rbtFormatR67txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbtFormatR67txt.AutoSize = True
        Me.rbtFormatR67txt.Location = New System.Drawing.Point(522, 301)
        Me.rbtFormatR67txt.Name = "rbtFormatR67txt"
        Me.rbtFormatR67txt.Size = New System.Drawing.Size(114, 17)
        Me.rbtFormatR67txt.TabIndex = 60
        Me.rbtFormatR67txt.TabStop = True
        Me.rbtFormatR67txt.Text = "TXT (formát JASU)"
        Me.rbtFormatR67txt.UseVisualStyleBackColor = True
        '
        'rbtFormatR67xml
        '
        Me.rbtFormatR67xml.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbtFormatR67xml.AutoSize = True
        Me.rbtFormatR67xml.Location = New System.Drawing.Point(651, 301)
        Me.rbtFormatR67xml.Name = "rbtFormatR67xml"
        Me.rbtFormatR67xml.Size = New System.Drawing.Size(47, 17)
        Me.rbtFormatR67xml.TabIndex = 61
        Me.rbtFormatR67xml.TabStop = True
        Me.rbtFormatR67xml.Text = "XML"
        Me.rbtFormatR67xml.UseVisualStyleBackColor = True
        '
        'frmVystupJasu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(852, 566)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVystupJasu"
        Me.Text = "Výstup speciálních výkazů"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvVykazyProJasu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtJasuSavePath As System.Windows.Forms.TextBox
    Friend WithEvents btnNalistovat As System.Windows.Forms.Button
    Friend WithEvents lblSavePath As System.Windows.Forms.Label
    Friend WithEvents btnVystupJasu As System.Windows.Forms.Button
    Friend WithEvents dgvVykazyProJasu As System.Windows.Forms.DataGridView
    Friend WithEvents btnVykazyAll As System.Windows.Forms.Button
    Friend WithEvents btnVykazyNone As System.Windows.Forms.Button
    Friend WithEvents lblPripravenevykazy As System.Windows.Forms.Label
    Friend WithEvents chkPoUlozeniOtevrit As System.Windows.Forms.CheckBox
    Friend WithEvents btnOtevritPrehled As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnZobrazitVykaz As System.Windows.Forms.Button
    Friend WithEvents lblPoctyVystupJasu As System.Windows.Forms.Label
    Friend WithEvents cboCsvSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbtFormatR67xml As System.Windows.Forms.RadioButton
    Friend WithEvents rbtFormatR67txt As System.Windows.Forms.RadioButton
    Friend WithEvents lblFormatR67 As System.Windows.Forms.Label
End Class
