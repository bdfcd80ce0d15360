<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNacteniXML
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNacteniXML))
        Me.txtCestaKeXml = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnNacistVybrane = New System.Windows.Forms.Button()
        Me.lvwSouboryXml = New System.Windows.Forms.ListView()
        Me.rbtSouborySeznam = New System.Windows.Forms.RadioButton()
        Me.rbtSouboryDetaily = New System.Windows.Forms.RadioButton()
        Me.btnNacistVsechny = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.cboObdobi = New System.Windows.Forms.ComboBox()
        Me.lblRok = New System.Windows.Forms.Label()
        Me.cboRok = New System.Windows.Forms.ComboBox()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.btnPrerusitZpracovani = New System.Windows.Forms.Button()
        Me.grbObdobiSUZ = New System.Windows.Forms.GroupBox()
        Me.rbtObdobiSUZ_Actual = New System.Windows.Forms.RadioButton()
        Me.rbtObdobiSUZ_1 = New System.Windows.Forms.RadioButton()
        Me.lblObdobiSUZ = New System.Windows.Forms.Label()
        Me.grbObdobiSUZ.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCestaKeXml
        '
        Me.txtCestaKeXml.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCestaKeXml.Location = New System.Drawing.Point(127, 38)
        Me.txtCestaKeXml.Name = "txtCestaKeXml"
        Me.txtCestaKeXml.ReadOnly = True
        Me.txtCestaKeXml.Size = New System.Drawing.Size(492, 20)
        Me.txtCestaKeXml.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Složka s XML soubory:"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Location = New System.Drawing.Point(625, 36)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(85, 23)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "  Na&listovat ..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "XML soubory k načtení"
        '
        'btnNacistVybrane
        '
        Me.btnNacistVybrane.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNacistVybrane.Location = New System.Drawing.Point(545, 393)
        Me.btnNacistVybrane.Name = "btnNacistVybrane"
        Me.btnNacistVybrane.Size = New System.Drawing.Size(165, 28)
        Me.btnNacistVybrane.TabIndex = 5
        Me.btnNacistVybrane.Text = "Načíst a zpracovat vybrané"
        Me.ttpToolTip.SetToolTip(Me.btnNacistVybrane, "Načte vybrané XML soubory a jejich data " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uloží do databáze úlohy RUV")
        Me.btnNacistVybrane.UseVisualStyleBackColor = True
        '
        'lvwSouboryXml
        '
        Me.lvwSouboryXml.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSouboryXml.Location = New System.Drawing.Point(9, 95)
        Me.lvwSouboryXml.Name = "lvwSouboryXml"
        Me.lvwSouboryXml.Size = New System.Drawing.Size(701, 271)
        Me.lvwSouboryXml.TabIndex = 1
        Me.lvwSouboryXml.UseCompatibleStateImageBehavior = False
        Me.lvwSouboryXml.View = System.Windows.Forms.View.List
        '
        'rbtSouborySeznam
        '
        Me.rbtSouborySeznam.AutoSize = True
        Me.rbtSouborySeznam.Checked = True
        Me.rbtSouborySeznam.Location = New System.Drawing.Point(131, 68)
        Me.rbtSouborySeznam.Name = "rbtSouborySeznam"
        Me.rbtSouborySeznam.Size = New System.Drawing.Size(61, 17)
        Me.rbtSouborySeznam.TabIndex = 6
        Me.rbtSouborySeznam.TabStop = True
        Me.rbtSouborySeznam.Text = "seznam"
        Me.rbtSouborySeznam.UseVisualStyleBackColor = True
        '
        'rbtSouboryDetaily
        '
        Me.rbtSouboryDetaily.AutoSize = True
        Me.rbtSouboryDetaily.Location = New System.Drawing.Point(198, 68)
        Me.rbtSouboryDetaily.Name = "rbtSouboryDetaily"
        Me.rbtSouboryDetaily.Size = New System.Drawing.Size(55, 17)
        Me.rbtSouboryDetaily.TabIndex = 7
        Me.rbtSouboryDetaily.Text = "detaily"
        Me.rbtSouboryDetaily.UseVisualStyleBackColor = True
        '
        'btnNacistVsechny
        '
        Me.btnNacistVsechny.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNacistVsechny.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnNacistVsechny.Location = New System.Drawing.Point(367, 393)
        Me.btnNacistVsechny.Name = "btnNacistVsechny"
        Me.btnNacistVsechny.Size = New System.Drawing.Size(172, 28)
        Me.btnNacistVsechny.TabIndex = 5
        Me.btnNacistVsechny.Text = "Načíst a zpracovat všechny"
        Me.ttpToolTip.SetToolTip(Me.btnNacistVsechny, "Načte všechny XML soubory v této složce " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a jejich data uloží do databáze úlohy RUV")
        Me.btnNacistVsechny.UseVisualStyleBackColor = True
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbPrubeh.Location = New System.Drawing.Point(9, 371)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(701, 16)
        Me.pgbPrubeh.TabIndex = 8
        '
        'cboObdobi
        '
        Me.cboObdobi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboObdobi.FormattingEnabled = True
        Me.cboObdobi.Location = New System.Drawing.Point(198, 11)
        Me.cboObdobi.Name = "cboObdobi"
        Me.cboObdobi.Size = New System.Drawing.Size(41, 21)
        Me.cboObdobi.TabIndex = 39
        '
        'lblRok
        '
        Me.lblRok.AutoSize = True
        Me.lblRok.Location = New System.Drawing.Point(7, 14)
        Me.lblRok.Name = "lblRok"
        Me.lblRok.Size = New System.Drawing.Size(100, 13)
        Me.lblRok.TabIndex = 38
        Me.lblRok.Text = "Přijímat jen období:"
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(127, 11)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(65, 21)
        Me.cboRok.TabIndex = 37
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Location = New System.Drawing.Point(625, 66)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(85, 23)
        Me.btnOpenFolder.TabIndex = 40
        Me.btnOpenFolder.Text = "Otevřít složku"
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'btnPrerusitZpracovani
        '
        Me.btnPrerusitZpracovani.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrerusitZpracovani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrerusitZpracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPrerusitZpracovani.ForeColor = System.Drawing.Color.White
        Me.btnPrerusitZpracovani.Location = New System.Drawing.Point(622, 4)
        Me.btnPrerusitZpracovani.Name = "btnPrerusitZpracovani"
        Me.btnPrerusitZpracovani.Size = New System.Drawing.Size(88, 23)
        Me.btnPrerusitZpracovani.TabIndex = 44
        Me.btnPrerusitZpracovani.Text = "Přerušit !"
        Me.btnPrerusitZpracovani.UseVisualStyleBackColor = False
        Me.btnPrerusitZpracovani.Visible = False
        '
        'grbObdobiSUZ
        '
        Me.grbObdobiSUZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grbObdobiSUZ.Controls.Add(Me.rbtObdobiSUZ_Actual)
        Me.grbObdobiSUZ.Controls.Add(Me.rbtObdobiSUZ_1)
        Me.grbObdobiSUZ.Controls.Add(Me.lblObdobiSUZ)
        Me.grbObdobiSUZ.Location = New System.Drawing.Point(9, 388)
        Me.grbObdobiSUZ.Name = "grbObdobiSUZ"
        Me.grbObdobiSUZ.Size = New System.Drawing.Size(351, 33)
        Me.grbObdobiSUZ.TabIndex = 46
        Me.grbObdobiSUZ.TabStop = False
        '
        'rbtObdobiSUZ_Actual
        '
        Me.rbtObdobiSUZ_Actual.AutoSize = True
        Me.rbtObdobiSUZ_Actual.Location = New System.Drawing.Point(267, 11)
        Me.rbtObdobiSUZ_Actual.Name = "rbtObdobiSUZ_Actual"
        Me.rbtObdobiSUZ_Actual.Size = New System.Drawing.Size(78, 17)
        Me.rbtObdobiSUZ_Actual.TabIndex = 41
        Me.rbtObdobiSUZ_Actual.Text = "09 / 2016  "
        Me.rbtObdobiSUZ_Actual.UseVisualStyleBackColor = True
        '
        'rbtObdobiSUZ_1
        '
        Me.rbtObdobiSUZ_1.AutoSize = True
        Me.rbtObdobiSUZ_1.Checked = True
        Me.rbtObdobiSUZ_1.Location = New System.Drawing.Point(156, 11)
        Me.rbtObdobiSUZ_1.Name = "rbtObdobiSUZ_1"
        Me.rbtObdobiSUZ_1.Size = New System.Drawing.Size(105, 17)
        Me.rbtObdobiSUZ_1.TabIndex = 40
        Me.rbtObdobiSUZ_1.TabStop = True
        Me.rbtObdobiSUZ_1.Text = "01 (02) / 2016    "
        Me.rbtObdobiSUZ_1.UseVisualStyleBackColor = True
        '
        'lblObdobiSUZ
        '
        Me.lblObdobiSUZ.AutoSize = True
        Me.lblObdobiSUZ.Location = New System.Drawing.Point(3, 13)
        Me.lblObdobiSUZ.Name = "lblObdobiSUZ"
        Me.lblObdobiSUZ.Size = New System.Drawing.Size(125, 13)
        Me.lblObdobiSUZ.TabIndex = 39
        Me.lblObdobiSUZ.Text = "Období pro výkazy SUZ:"
        '
        'frmNacteniXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 424)
        Me.Controls.Add(Me.btnPrerusitZpracovani)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.cboObdobi)
        Me.Controls.Add(Me.lblRok)
        Me.Controls.Add(Me.cboRok)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.Controls.Add(Me.rbtSouboryDetaily)
        Me.Controls.Add(Me.rbtSouborySeznam)
        Me.Controls.Add(Me.lvwSouboryXml)
        Me.Controls.Add(Me.btnNacistVsechny)
        Me.Controls.Add(Me.btnNacistVybrane)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCestaKeXml)
        Me.Controls.Add(Me.grbObdobiSUZ)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNacteniXML"
        Me.Text = "Načtení doručených XML výkazů"
        Me.grbObdobiSUZ.ResumeLayout(False)
        Me.grbObdobiSUZ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCestaKeXml As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnBrowse As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btnNacistVybrane As Button
    Friend WithEvents lvwSouboryXml As ListView
    Friend WithEvents rbtSouborySeznam As RadioButton
    Friend WithEvents rbtSouboryDetaily As RadioButton
    Friend WithEvents ttpToolTip As ToolTip
    Friend WithEvents btnNacistVsechny As Button
    Friend WithEvents pgbPrubeh As ProgressBar
    Friend WithEvents cboObdobi As ComboBox
    Friend WithEvents lblRok As Label
    Friend WithEvents cboRok As ComboBox
    Friend WithEvents btnOpenFolder As Button
    Friend WithEvents btnPrerusitZpracovani As Button
    Friend WithEvents grbObdobiSUZ As GroupBox
    Friend WithEvents rbtObdobiSUZ_Actual As RadioButton
    Friend WithEvents rbtObdobiSUZ_1 As RadioButton
    Friend WithEvents lblObdobiSUZ As Label
End Class
