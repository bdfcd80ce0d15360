Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdesilaniXML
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdesilaniXML))
        Me.btnSifrovatUlozit = New System.Windows.Forms.Button()
        Me.btnUkazatXML = New System.Windows.Forms.Button()
        Me.btnAktualizujVykazy = New System.Windows.Forms.Button()
        Me.btnSifrovatOdeslat = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvVykazyKOdeslani = New System.Windows.Forms.DataGridView()
        Me.btnJenUlozitObalku = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnVykazyAll = New System.Windows.Forms.Button()
        Me.btnVykazyNone = New System.Windows.Forms.Button()
        Me.lblPoctyKOdeslani = New System.Windows.Forms.Label()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcKontejner.Panel1.SuspendLayout()
        Me.spcKontejner.Panel2.SuspendLayout()
        Me.spcKontejner.SuspendLayout()
        CType(Me.dgvVykazyKOdeslani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcKontejner
        '
        Me.spcKontejner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.spcKontejner.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'spcKontejner.Panel2
        '
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSifrovatUlozit)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnSifrovatOdeslat)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyAll)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnJenUlozitObalku)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnVykazyNone)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnAktualizujVykazy)
        Me.spcKontejner.Panel2.Controls.Add(Me.btnUkazatXML)
        Me.spcKontejner.Panel2.Controls.Add(Me.dgvVykazyKOdeslani)
        Me.spcKontejner.Panel2.Controls.Add(Me.Label1)
        Me.spcKontejner.Panel2.Controls.Add(Me.lblPoctyKOdeslani)
        Me.spcKontejner.Size = New System.Drawing.Size(877, 495)
        Me.spcKontejner.SplitterDistance = 215
        '
        'pnlTypyVykazu
        '
        Me.pnlTypyVykazu.Location = New System.Drawing.Point(478, 5)
        '
        'btnTypesNone
        '
        Me.btnTypesNone.Location = New System.Drawing.Point(731, 33)
        '
        'btnTypesAll
        '
        Me.btnTypesAll.Location = New System.Drawing.Point(637, 33)
        '
        'lblTypVykazu
        '
        Me.lblTypVykazu.Location = New System.Drawing.Point(478, 43)
        '
        'lblPocetTypyVykazu
        '
        Me.lblPocetTypyVykazu.Location = New System.Drawing.Point(536, 43)
        '
        'btnSifrovatUlozit
        '
        Me.btnSifrovatUlozit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSifrovatUlozit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSifrovatUlozit.Location = New System.Drawing.Point(616, 18)
        Me.btnSifrovatUlozit.Name = "btnSifrovatUlozit"
        Me.btnSifrovatUlozit.Size = New System.Drawing.Size(112, 23)
        Me.btnSifrovatUlozit.TabIndex = 47
        Me.btnSifrovatUlozit.Text = "Zašifrovat a uložit"
        Me.ttpToolTip.SetToolTip(Me.btnSifrovatUlozit, "Vloží vybrané XML výkazy do komunikační obálky, zašifruje a " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uloží do" & _
        " souborů " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(určeno k odesílání webovou aplikací)")
        Me.btnSifrovatUlozit.UseVisualStyleBackColor = True
        '
        'btnUkazatXML
        '
        Me.btnUkazatXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUkazatXML.Location = New System.Drawing.Point(360, 18)
        Me.btnUkazatXML.Name = "btnUkazatXML"
        Me.btnUkazatXML.Size = New System.Drawing.Size(118, 23)
        Me.btnUkazatXML.TabIndex = 45
        Me.btnUkazatXML.Text = "Zobrazit &XML výkaz"
        Me.ttpToolTip.SetToolTip(Me.btnUkazatXML, "Zobrazí XML zprávu vytvořenou z výkazu")
        Me.btnUkazatXML.UseVisualStyleBackColor = True
        '
        'btnAktualizujVykazy
        '
        Me.btnAktualizujVykazy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktualizujVykazy.Location = New System.Drawing.Point(469, -7)
        Me.btnAktualizujVykazy.Name = "btnAktualizujVykazy"
        Me.btnAktualizujVykazy.Size = New System.Drawing.Size(122, 23)
        Me.btnAktualizujVykazy.TabIndex = 44
        Me.btnAktualizujVykazy.Text = "Aktualizovat seznam"
        Me.btnAktualizujVykazy.UseVisualStyleBackColor = True
        Me.btnAktualizujVykazy.Visible = False
        '
        'btnSifrovatOdeslat
        '
        Me.btnSifrovatOdeslat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSifrovatOdeslat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSifrovatOdeslat.Location = New System.Drawing.Point(734, 18)
        Me.btnSifrovatOdeslat.Name = "btnSifrovatOdeslat"
        Me.btnSifrovatOdeslat.Size = New System.Drawing.Size(132, 23)
        Me.btnSifrovatOdeslat.TabIndex = 43
        Me.btnSifrovatOdeslat.Text = "Zašifrovat a odeslat"
        Me.ttpToolTip.SetToolTip(Me.btnSifrovatOdeslat, "Vloží vybrané XML výkazy do komunikační obálky, zašifruje " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a výsledek odešle do CSÚIS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(určeno k přímém" & _
        "u odeslání)")
        Me.btnSifrovatOdeslat.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Výkazy k odeslání"
        '
        'dgvVykazyKOdeslani
        '
        Me.dgvVykazyKOdeslani.AllowUserToAddRows = False
        Me.dgvVykazyKOdeslani.AllowUserToDeleteRows = False
        Me.dgvVykazyKOdeslani.AllowUserToResizeRows = False
        Me.dgvVykazyKOdeslani.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvVykazyKOdeslani.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVykazyKOdeslani.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVykazyKOdeslani.Location = New System.Drawing.Point(7, 47)
        Me.dgvVykazyKOdeslani.Name = "dgvVykazyKOdeslani"
        Me.dgvVykazyKOdeslani.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVykazyKOdeslani.Size = New System.Drawing.Size(860, 223)
        Me.dgvVykazyKOdeslani.TabIndex = 41
        '
        'btnJenUlozitObalku
        '
        Me.btnJenUlozitObalku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJenUlozitObalku.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnJenUlozitObalku.Location = New System.Drawing.Point(484, 18)
        Me.btnJenUlozitObalku.Name = "btnJenUlozitObalku"
        Me.btnJenUlozitObalku.Size = New System.Drawing.Size(126, 23)
        Me.btnJenUlozitObalku.TabIndex = 47
        Me.btnJenUlozitObalku.Text = "Jen uložit XML obálku"
        Me.ttpToolTip.SetToolTip(Me.btnJenUlozitObalku, "Vloží vybrané XML výkazy do komunikační " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "obálky a výsledek uloží do XML" & _
        " souborů" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(slouží např. pro odesílání aplikací Klient CSÚIS)")
        Me.btnJenUlozitObalku.UseVisualStyleBackColor = True
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'btnVykazyAll
        '
        Me.btnVykazyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVykazyAll.Image = My.Resources.Resources.CheckGrammarHS
        Me.btnVykazyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVykazyAll.Location = New System.Drawing.Point(208, 18)
        Me.btnVykazyAll.Name = "btnVykazyAll"
        Me.btnVykazyAll.Size = New System.Drawing.Size(70, 23)
        Me.btnVykazyAll.TabIndex = 49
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
        Me.btnVykazyNone.Location = New System.Drawing.Point(284, 18)
        Me.btnVykazyNone.Name = "btnVykazyNone"
        Me.btnVykazyNone.Size = New System.Drawing.Size(70, 23)
        Me.btnVykazyNone.TabIndex = 48
        Me.btnVykazyNone.Text = "Žádné "
        Me.btnVykazyNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttpToolTip.SetToolTip(Me.btnVykazyNone, "Odznačí (zruší výběr) všechny připravené výkazy")
        Me.btnVykazyNone.UseVisualStyleBackColor = True
        '
        'lblPoctyKOdeslani
        '
        Me.lblPoctyKOdeslani.AutoSize = True
        Me.lblPoctyKOdeslani.Location = New System.Drawing.Point(100, 29)
        Me.lblPoctyKOdeslani.Name = "lblPoctyKOdeslani"
        Me.lblPoctyKOdeslani.Size = New System.Drawing.Size(0, 13)
        Me.lblPoctyKOdeslani.TabIndex = 50
        Me.lblPoctyKOdeslani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmOdesilaniXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 509)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdesilaniXML"
        Me.Text = "Odesílání XML výkazů do CSUIS"
        Me.spcKontejner.Panel1.ResumeLayout(False)
        Me.spcKontejner.Panel1.PerformLayout()
        Me.spcKontejner.Panel2.ResumeLayout(False)
        Me.spcKontejner.Panel2.PerformLayout()
        CType(Me.spcKontejner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcKontejner.ResumeLayout(False)
        CType(Me.dgvVykazyKOdeslani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSifrovatUlozit As System.Windows.Forms.Button
    Friend WithEvents btnUkazatXML As System.Windows.Forms.Button
    Friend WithEvents btnAktualizujVykazy As System.Windows.Forms.Button
    Friend WithEvents btnSifrovatOdeslat As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvVykazyKOdeslani As System.Windows.Forms.DataGridView
    Friend WithEvents btnJenUlozitObalku As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnVykazyAll As System.Windows.Forms.Button
    Friend WithEvents btnVykazyNone As System.Windows.Forms.Button
    Friend WithEvents lblPoctyKOdeslani As System.Windows.Forms.Label

End Class
