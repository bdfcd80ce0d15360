<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSestaveniXML
Inherits Syvafen.Fenix.UcetnictviStatuPrenosy.frmPredekZpracVykazu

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSestaveniXML))
        Me.btnAktualizujVykazy = New System.Windows.Forms.Button
        Me.dgvVykazyPripravene = New System.Windows.Forms.DataGridView
        Me.btnSestavit = New System.Windows.Forms.Button
        Me.lblPripraveneVykazy = New System.Windows.Forms.Label
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnVykazyNone = New System.Windows.Forms.Button
        Me.btnVykazyAll = New System.Windows.Forms.Button
        Me.btnSendEmail = New System.Windows.Forms.Button
        Me.btnSaveXml = New System.Windows.Forms.Button
        Me.btnZobrazitVykaz = New System.Windows.Forms.Button
        Me.lblZpusobSestaveni = New System.Windows.Forms.Label
        Me.lblPocetVykazy = New System.Windows.Forms.Label
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvVykazyPripravene, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        Me.spcKontejner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.spcKontejner.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitVykaz)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSendEmail)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSaveXml)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSestavit)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvVykazyPripravene)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnAktualizujVykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblZpusobSestaveni)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPripraveneVykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyAll)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyNone)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPocetVykazy)
        Me.spcKontejner.Size = New System.Drawing.Size(851, 490)
        Me.spcKontejner.SplitterDistance = 198
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(514, 5)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(767, 33)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(673, 33)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(514, 43)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(572, 43)
        '
        'btnAktualizujVykazy
        '
        Me.btnAktualizujVykazy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktualizujVykazy.Location = New System.Drawing.Point(535, 3)
        Me.btnAktualizujVykazy.Name = "btnAktualizujVykazy"
        Me.btnAktualizujVykazy.Size = New System.Drawing.Size(122, 23)
        Me.btnAktualizujVykazy.TabIndex = 41
        Me.btnAktualizujVykazy.Text = "Aktualizovat seznam"
        Me.btnAktualizujVykazy.UseVisualStyleBackColor = True
        Me.btnAktualizujVykazy.Visible = False
        '
        'dgvVykazyPripravene
        '
        Me.dgvVykazyPripravene.AllowUserToAddRows = False
        Me.dgvVykazyPripravene.AllowUserToDeleteRows = False
        Me.dgvVykazyPripravene.AllowUserToResizeRows = False
        Me.dgvVykazyPripravene.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVykazyPripravene.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVykazyPripravene.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVykazyPripravene.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVykazyPripravene.Location = New System.Drawing.Point(7, 47)
        Me.dgvVykazyPripravene.Name = "dgvVykazyPripravene"
        Me.dgvVykazyPripravene.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvVykazyPripravene.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVykazyPripravene.Size = New System.Drawing.Size(836, 235)
        Me.dgvVykazyPripravene.TabIndex = 42
        '
        'btnSestavit
        '
        Me.btnSestavit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSestavit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSestavit.Location = New System.Drawing.Point(709, 18)
        Me.btnSestavit.Name = "btnSestavit"
        Me.btnSestavit.Size = New System.Drawing.Size(134, 23)
        Me.btnSestavit.TabIndex = 43
        Me.btnSestavit.Text = "Sestavit &XML"
        Me.ttpToolTip.SetToolTip(Me.btnSestavit, "Vybrané výkazy zkonvertuje do XML " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a uloží do databáze")
        Me.btnSestavit.UseVisualStyleBackColor = True
        '
        'lblPripraveneVykazy
        '
        Me.lblPripraveneVykazy.AutoSize = True
        Me.lblPripraveneVykazy.Location = New System.Drawing.Point(8, 31)
        Me.lblPripraveneVykazy.Name = "lblPripraveneVykazy"
        Me.lblPripraveneVykazy.Size = New System.Drawing.Size(100, 13)
        Me.lblPripraveneVykazy.TabIndex = 46
        Me.lblPripraveneVykazy.Text = "Výkazy k sestavení"
        '
        'ttpToolTip
        '
        Me.ttpToolTip.AutomaticDelay = 1000
        Me.ttpToolTip.IsBalloon = True
        '
        'btnVykazyNone
        '
        Me.btnVykazyNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyNone.Image = My.Resources.Resources.RighsRestrictedHS
        Me.btnVykazyNone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyNone.Location = New System.Drawing.Point(212, 18)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyNone.TabIndex = 44
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyNone, "Odznačí (zruší výběr) všechny připravené výkazy")
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(132, 18)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyAll.TabIndex = 45
        Me.btnVykazyAll.Text = "Všechny"
        Me.btnVykazyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyAll, "Označí (vybere) všechny připravené výkazy")
        Me.btnVykazyAll.UseVisualStyleBackColor = True
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.Location = New System.Drawing.Point(563, 18)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(140, 23)
        Me.btnSendEmail.TabIndex = 47
        Me.btnSendEmail.Text = "Sestavit a odeslat e-mail"
        Me.ttpToolTip.SetToolTip(Me.btnSendEmail, "Vybrané výkazy zkonvertuje do XML, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uloží do databáze a připraví k odeslání (pří" & _
                "padně i odešle) e-mailem ")
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnSaveXml
        '
        Me.btnSaveXml.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXml.Location = New System.Drawing.Point(421, 18)
        Me.btnSaveXml.Name = "btnSaveXml"
        Me.btnSaveXml.Size = New System.Drawing.Size(136, 23)
        Me.btnSaveXml.TabIndex = 47
        Me.btnSaveXml.Text = "Sestavit a uložit soubor"
        Me.ttpToolTip.SetToolTip(Me.btnSaveXml, "Vybrané výkazy zkonvertuje do XML, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uloží do databáze a do souboru v zadaném umístění ")
        Me.btnSaveXml.UseVisualStyleBackColor = True
        '
        'btnZobrazitVykaz
        '
        Me.btnZobrazitVykaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitVykaz.Location = New System.Drawing.Point(293, 18)
        Me.btnZobrazitVykaz.Name = "btnZobrazitVykaz"
        Me.btnZobrazitVykaz.Size = New System.Drawing.Size(119, 23)
        Me.btnZobrazitVykaz.TabIndex = 50
        Me.btnZobrazitVykaz.Text = "Zobrazit úč. výkaz"
        Me.ttpToolTip.SetToolTip(Me.btnZobrazitVykaz, "Zobrazí účetní výkaz a jeho ukazatele")
        Me.btnZobrazitVykaz.UseVisualStyleBackColor = True
        '
        'lblZpusobSestaveni
        '
        Me.lblZpusobSestaveni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZpusobSestaveni.BackColor = System.Drawing.Color.Transparent
        Me.lblZpusobSestaveni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZpusobSestaveni.ForeColor = System.Drawing.Color.Red
        Me.lblZpusobSestaveni.Location = New System.Drawing.Point(551, 2)
        Me.lblZpusobSestaveni.Name = "lblZpusobSestaveni"
        Me.lblZpusobSestaveni.Size = New System.Drawing.Size(289, 14)
        Me.lblZpusobSestaveni.TabIndex = 48
        Me.lblZpusobSestaveni.Text = "---"
        Me.lblZpusobSestaveni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPocetVykazy
        '
        Me.lblPocetVykazy.AutoSize = True
        Me.lblPocetVykazy.Location = New System.Drawing.Point(108, 31)
        Me.lblPocetVykazy.Name = "lblPocetVykazy"
        Me.lblPocetVykazy.Size = New System.Drawing.Size(0, 13)
        Me.lblPocetVykazy.TabIndex = 49
        '
        'frmSestaveniXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 504)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSestaveniXML"
        Me.Text = "Sestavení XML výkazů"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvVykazyPripravene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPripraveneVykazy As System.Windows.Forms.Label
    Friend WithEvents btnVykazyAll As System.Windows.Forms.Button
    Friend WithEvents btnVykazyNone As System.Windows.Forms.Button
    Friend WithEvents btnSestavit As System.Windows.Forms.Button
    Friend WithEvents dgvVykazyPripravene As System.Windows.Forms.DataGridView
    Friend WithEvents btnAktualizujVykazy As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnSaveXml As System.Windows.Forms.Button
    Friend WithEvents lblZpusobSestaveni As System.Windows.Forms.Label
    Friend WithEvents lblPocetVykazy As System.Windows.Forms.Label
    Friend WithEvents btnZobrazitVykaz As System.Windows.Forms.Button
End Class
