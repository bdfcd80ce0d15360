<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZpravaSeznam
    Inherits frmPredekZpracVykazu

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZpravaSeznam))
        Me.dgvZpravy = New System.Windows.Forms.DataGridView()
        Me.btnZobrazitXML = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnVykazyAll = New System.Windows.Forms.Button()
        Me.btnVykazyNone = New System.Windows.Forms.Button()
        Me.btnSendEmail = New System.Windows.Forms.Button()
        Me.btnSaveXml = New System.Windows.Forms.Button()
        Me.btnZobrazitVykaz = New System.Windows.Forms.Button()
        Me.lblZpusobSestaveni = New System.Windows.Forms.Label()
        Me.cboTypCastkyVykazu = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPoctyZpravy = New System.Windows.Forms.Label()
        Me.rbtVse = New System.Windows.Forms.RadioButton()
        Me.rbtJenAktualni = New System.Windows.Forms.RadioButton()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvZpravy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitVykaz)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvZpravy)
        Me.spcKontejner.Panel2.Controls.Add(Me.rbtJenAktualni)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyAll)
        Me.spcKontejner.Panel2.Controls.Add(Me.cboTypCastkyVykazu)
        Me.spcKontejner.Panel2.Controls.Add(Me.rbtVse)
        Me.spcKontejner.Panel2.Controls.Add(Me.Label1)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyNone)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSendEmail)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblZpusobSestaveni)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSaveXml)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPoctyZpravy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnZobrazitXML)
        Me.spcKontejner.Size = New System.Drawing.Size(893, 498)
        Me.spcKontejner.SplitterDistance = 199
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(540, 5)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(793, 33)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(699, 33)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(540, 43)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(598, 43)
        '
        'dgvZpravy
        '
        Me.dgvZpravy.AllowUserToAddRows = False
        Me.dgvZpravy.AllowUserToDeleteRows = False
        Me.dgvZpravy.AllowUserToResizeRows = False
        Me.dgvZpravy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.dgvZpravy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvZpravy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZpravy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvZpravy.Location = New System.Drawing.Point(7, 48)
        Me.dgvZpravy.Name = "dgvZpravy"
        Me.dgvZpravy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZpravy.Size = New System.Drawing.Size(876, 239)
        Me.dgvZpravy.TabIndex = 41
        '
        'btnZobrazitXML
        '
        Me.btnZobrazitXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitXML.Location = New System.Drawing.Point(525, 22)
        Me.btnZobrazitXML.Name = "btnZobrazitXML"
        Me.btnZobrazitXML.Size = New System.Drawing.Size(105, 23)
        Me.btnZobrazitXML.TabIndex = 42
        Me.btnZobrazitXML.Text = "Zobrazit XML"
        Me.ttpToolTip.SetToolTip(Me.btnZobrazitXML, "Zobrazí XML zprávu vytvořenou z výkazu")
        Me.btnZobrazitXML.UseVisualStyleBackColor = True
        '
        'ttpToolTip
        '
        Me.ttpToolTip.AutomaticDelay = 1000
        Me.ttpToolTip.IsBalloon = True
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(266, 22)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyAll.TabIndex = 52
        Me.btnVykazyAll.Text = "Všechny"
        Me.btnVykazyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyAll, "Označí (vybere) všechny připravené výkazy")
        Me.btnVykazyAll.UseVisualStyleBackColor = True
        '
        'btnVykazyNone
        '
        Me.btnVykazyNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyNone.Image = My.Resources.Resources.RighsRestrictedHS
        Me.btnVykazyNone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyNone.Location = New System.Drawing.Point(346, 22)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(74, 23)
        Me.btnVykazyNone.TabIndex = 51
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyNone, "Odznačí (zruší výběr) všechny připravené výkazy")
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.Location = New System.Drawing.Point(754, 22)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(128, 23)
        Me.btnSendEmail.TabIndex = 49
        Me.btnSendEmail.Text = "Odeslat XML e-mailem"
        Me.ttpToolTip.SetToolTip(Me.btnSendEmail, "Připraví XML zprávu k odeslání e-mailem, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "přípa" &
                "dně provede i odeslání (dle lokálního nastavení).")
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnSaveXml
        '
        Me.btnSaveXml.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXml.Location = New System.Drawing.Point(637, 22)
        Me.btnSaveXml.Name = "btnSaveXml"
        Me.btnSaveXml.Size = New System.Drawing.Size(110, 23)
        Me.btnSaveXml.TabIndex = 48
        Me.btnSaveXml.Text = "Uložit XML soubor"
        Me.ttpToolTip.SetToolTip(Me.btnSaveXml, "Uloží XML zprávu s výkazem  do souboru")
        Me.btnSaveXml.UseVisualStyleBackColor = True
        '
        'btnZobrazitVykaz
        '
        Me.btnZobrazitVykaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitVykaz.Location = New System.Drawing.Point(426, 22)
        Me.btnZobrazitVykaz.Name = "btnZobrazitVykaz"
        Me.btnZobrazitVykaz.Size = New System.Drawing.Size(93, 23)
        Me.btnZobrazitVykaz.TabIndex = 58
        Me.btnZobrazitVykaz.Text = "Zobrazit výkaz"
        Me.ttpToolTip.SetToolTip(Me.btnZobrazitVykaz, "Zobrazí zdrojový účetní výkaz a jeho ukazatele")
        Me.btnZobrazitVykaz.UseVisualStyleBackColor = True
        '
        'lblZpusobSestaveni
        '
        Me.lblZpusobSestaveni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZpusobSestaveni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZpusobSestaveni.ForeColor = System.Drawing.Color.Red
        Me.lblZpusobSestaveni.Location = New System.Drawing.Point(787, 1)
        Me.lblZpusobSestaveni.Name = "lblZpusobSestaveni"
        Me.lblZpusobSestaveni.Size = New System.Drawing.Size(100, 18)
        Me.lblZpusobSestaveni.TabIndex = 50
        Me.lblZpusobSestaveni.Text = "---"
        Me.lblZpusobSestaveni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblZpusobSestaveni.Visible = False
        '
        'cboTypCastkyVykazu
        '
        Me.cboTypCastkyVykazu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypCastkyVykazu.FormattingEnabled = True
        Me.cboTypCastkyVykazu.Location = New System.Drawing.Point(59, 7)
        Me.cboTypCastkyVykazu.Name = "cboTypCastkyVykazu"
        Me.cboTypCastkyVykazu.Size = New System.Drawing.Size(124, 21)
        Me.cboTypCastkyVykazu.TabIndex = 53
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Výkazy:"
        '
        'lblPoctyZpravy
        '
        Me.lblPoctyZpravy.AutoSize = True
        Me.lblPoctyZpravy.Location = New System.Drawing.Point(14, 32)
        Me.lblPoctyZpravy.Name = "lblPoctyZpravy"
        Me.lblPoctyZpravy.Size = New System.Drawing.Size(13, 13)
        Me.lblPoctyZpravy.TabIndex = 55
        Me.lblPoctyZpravy.Text = "--"
        '
        'rbtVse
        '
        Me.rbtVse.AutoSize = True
        Me.rbtVse.Checked = True
        Me.rbtVse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtVse.Location = New System.Drawing.Point(194, 8)
        Me.rbtVse.Name = "rbtVse"
        Me.rbtVse.Size = New System.Drawing.Size(46, 17)
        Me.rbtVse.TabIndex = 56
        Me.rbtVse.TabStop = True
        Me.rbtVse.Text = "Vše"
        Me.rbtVse.UseVisualStyleBackColor = True
        '
        'rbtJenAktualni
        '
        Me.rbtJenAktualni.AutoSize = True
        Me.rbtJenAktualni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtJenAktualni.Location = New System.Drawing.Point(244, 8)
        Me.rbtJenAktualni.Name = "rbtJenAktualni"
        Me.rbtJenAktualni.Size = New System.Drawing.Size(84, 17)
        Me.rbtJenAktualni.TabIndex = 57
        Me.rbtJenAktualni.Text = "Jen aktuální"
        Me.rbtJenAktualni.UseVisualStyleBackColor = True
        '
        'frmZpravaSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(895, 512)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZpravaSeznam"
        Me.Text = "Přehled sestavených XML výkazů"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvZpravy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvZpravy As System.Windows.Forms.DataGridView
    Friend WithEvents btnZobrazitXML As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnSaveXml As System.Windows.Forms.Button
    Friend WithEvents lblZpusobSestaveni As System.Windows.Forms.Label
    Friend WithEvents btnVykazyAll As System.Windows.Forms.Button
    Friend WithEvents btnVykazyNone As System.Windows.Forms.Button
    Friend WithEvents cboTypCastkyVykazu As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPoctyZpravy As System.Windows.Forms.Label
    Friend WithEvents rbtJenAktualni As System.Windows.Forms.RadioButton
    Friend WithEvents rbtVse As System.Windows.Forms.RadioButton
    Friend WithEvents btnZobrazitVykaz As System.Windows.Forms.Button

End Class
